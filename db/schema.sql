-- Schema of database draveren, built from the program's SQL.
CREATE DATABASE IF NOT EXISTS draveren CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE draveren;

CREATE TABLE tipo_personal (
  id_tipo_personal INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  descripcion VARCHAR(60) NOT NULL
) ENGINE=InnoDB;

CREATE TABLE categoria (
  id_categoria INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  descripcion VARCHAR(60) NOT NULL
) ENGINE=InnoDB;

CREATE TABLE sector (
  id_sector INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(60) NOT NULL,
  archivo_huella LONGBLOB NULL,
  tipo_lector ENUM('FP200','SB1001U') NOT NULL DEFAULT 'FP200'
) ENGINE=InnoDB;

CREATE TABLE personal (
  id_personal INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nya VARCHAR(60) NOT NULL,
  sucursal MEDIUMINT NOT NULL,
  legajo INT NOT NULL,
  dni INT NULL,
  cuil VARCHAR(13) NULL,
  fecha_nacimiento DATE NULL,
  telefono VARCHAR(100) NULL,
  foto LONGBLOB NULL,
  email VARCHAR(100) NULL,
  observaciones VARCHAR(200) NULL,
  activo TINYINT(1) NOT NULL DEFAULT 1,
  sexo VARCHAR(10) NULL,
  fecha_ingreso DATE NULL,
  fecha_egreso DATE NULL,
  id_categoria INT NULL,
  id_tipo_personal INT NULL,
  id_sector INT NULL,
  adicionales TEXT NULL
) ENGINE=InnoDB;

CREATE TABLE huellas (
  id_personal INT NOT NULL,
  dedo ENUM('PULGAR','INDICE','MEDIO','ANULAR','MEÑIQUE') NOT NULL,
  mano ENUM('DERECHO','IZQUIERDO') NOT NULL,
  huella LONGBLOB NULL,
  quality SMALLINT NULL,
  PRIMARY KEY (id_personal, dedo, mano)
) ENGINE=InnoDB;

CREATE TABLE horario (
  id_horario INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  fechahora_i DATETIME NOT NULL,
  fechahora_e DATETIME NULL,
  horas_extras TIME NOT NULL DEFAULT '00:00:00',
  observaciones TEXT NULL,
  asistencia TINYINT(1) NOT NULL DEFAULT 1,
  tardanza TIME NULL,
  id_personal INT NOT NULL,
  id_tipo_hora INT NULL,
  adicionales TEXT NULL
) ENGINE=InnoDB;

CREATE TABLE turnos (
  id_turno INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(10) NOT NULL,
  tipo ENUM('FIJO','VARIABLE') NOT NULL,
  minutos_tolerancia INT NOT NULL DEFAULT 0
) ENGINE=InnoDB;

CREATE TABLE horarios (
  id_horario INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_turno INT NOT NULL,
  dia_desde1 ENUM('Lunes','Martes','Miercoles','Jueves','Viernes','Sabado','Domingo') NULL,
  dia_hasta1 ENUM('Lunes','Martes','Miercoles','Jueves','Viernes','Sabado','Domingo') NULL,
  dia_desde2 ENUM('Lunes','Martes','Miercoles','Jueves','Viernes','Sabado','Domingo') NULL,
  dia_hasta2 ENUM('Lunes','Martes','Miercoles','Jueves','Viernes','Sabado','Domingo') NULL,
  hora_desde1 TIME NULL,
  hora_hasta1 TIME NULL,
  hora_desde2 TIME NULL,
  hora_hasta2 TIME NULL
) ENGINE=InnoDB;

CREATE TABLE personal_turnos (
  id_personal INT NOT NULL,
  id_turno INT NOT NULL,
  PRIMARY KEY (id_personal, id_turno)
) ENGINE=InnoDB;

CREATE TABLE horarios_variables (
  id_horario_variable INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  entrada DATETIME NULL,
  salida DATETIME NULL,
  id_personal INT NULL
) ENGINE=InnoDB;

CREATE TABLE feriados (
  id_feriado INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  fecha DATE NOT NULL,
  descripcion VARCHAR(100) NULL
) ENGINE=InnoDB;

CREATE TABLE feriados_personal (
  id_personal INT NOT NULL,
  id_feriado INT NOT NULL,
  PRIMARY KEY (id_personal, id_feriado)
) ENGINE=InnoDB;

CREATE TABLE vacaciones (
  id_vacacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  fecha_inicio DATE NOT NULL,
  fecha_fin DATE NULL,
  id_personal INT NULL
) ENGINE=InnoDB;
