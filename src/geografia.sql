-- Tables of modGeografia: the countries, provinces and localities that modEntities reads and
-- writes, and the client record of nuevocliente.vb. Loading it again keeps the stored rows.
CREATE TABLE IF NOT EXISTS pais (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(255) NOT NULL
);

CREATE TABLE IF NOT EXISTS provincia (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(255) NOT NULL,
  pais_id INT NOT NULL
);

CREATE TABLE IF NOT EXISTS localidad (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(255) NOT NULL,
  cp VARCHAR(20) NOT NULL DEFAULT '',
  capital TINYINT(1) NOT NULL DEFAULT 0,
  provincia_id INT NOT NULL
);

CREATE TABLE IF NOT EXISTS nuevocliente (
  CodCliente INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Cuit VARCHAR(255),
  apellido VARCHAR(255),
  nombre VARCHAR(255),
  Casado VARCHAR(255),
  sexo VARCHAR(255),
  domicilio VARCHAR(255),
  FechaNac DATE,
  dni VARCHAR(255),
  mail VARCHAR(255),
  obs VARCHAR(255),
  localidadID VARCHAR(255),
  PreFijo VARCHAR(255),
  Telefonos VARCHAR(255),
  AreaMovil VARCHAR(255),
  TelMovil VARCHAR(255),
  iva VARCHAR(255)
);
