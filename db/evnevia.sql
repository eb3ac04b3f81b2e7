-- CalriLia database: the schema the program's SQL uses, and the lookup rows it expects.
-- Load with: mysql -u root < db/evnevia.sql   (re-runnable; evnevia and dbcassis start empty each run)
-- Written for Debian MariaDB's default sql_mode (STRICT_TRANS_TABLES ...): columns that the
-- inserts leave out and the code reads without a null check have defaults.

SET NAMES utf8mb4;
CREATE DATABASE IF NOT EXISTS presen CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
DROP DATABASE IF EXISTS evnevia;
CREATE DATABASE evnevia CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
DROP DATABASE IF EXISTS dbcassis;
CREATE DATABASE dbcassis CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;

-- User and password of MisParametros (src/MConexiones.vb).
CREATE USER IF NOT EXISTS 'usuario_app'@'localhost';
CREATE USER IF NOT EXISTS 'usuario_app'@'127.0.0.1';
CREATE USER IF NOT EXISTS 'usuario_app'@'%';
ALTER USER 'usuario_app'@'localhost' IDENTIFIED BY 'YOUR_DB_PASSWORD';
ALTER USER 'usuario_app'@'127.0.0.1' IDENTIFIED BY 'YOUR_DB_PASSWORD';
ALTER USER 'usuario_app'@'%' IDENTIFIED BY 'YOUR_DB_PASSWORD';
GRANT ALL PRIVILEGES ON presen.* TO 'usuario_app'@'localhost', 'usuario_app'@'127.0.0.1', 'usuario_app'@'%';
GRANT ALL PRIVILEGES ON evnevia.* TO 'usuario_app'@'localhost', 'usuario_app'@'127.0.0.1', 'usuario_app'@'%';
GRANT ALL PRIVILEGES ON dbcassis.* TO 'usuario_app'@'localhost', 'usuario_app'@'127.0.0.1', 'usuario_app'@'%';

USE evnevia;

-- Seat licence (MGral.Registro). Idapp = MiMax+1; Ultimo_Ingreso receives Now as culture text.
-- Left empty: no seat is enabled.
CREATE TABLE dbcassis.appequipos (
  Idapp INT NOT NULL PRIMARY KEY,
  Aplicacion VARCHAR(100), Version VARCHAR(50), Propiedad VARCHAR(100), Puesto INT,
  NombreEquipo VARCHAR(100), FechaInicio DATE, Ultimo_Ingreso VARCHAR(50),
  Autenticado TINYINT(1) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Clave compares case-sensitively (ClaveValida asks for upper and lower case).
CREATE TABLE usuarios (
  IdUser INT AUTO_INCREMENT PRIMARY KEY,
  Usuario VARCHAR(100), Clave VARCHAR(100) COLLATE utf8mb4_bin, Perfil VARCHAR(3),
  ApeyNom VARCHAR(255), DNI VARCHAR(20), Email VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE perfiles (
  Perfil VARCHAR(3) NOT NULL PRIMARY KEY,
  PerfilNro INT NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE profesores (
  IdP INT AUTO_INCREMENT PRIMARY KEY,
  Profesor VARCHAR(255), DNI VARCHAR(20)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE directivosyotros (
  IdD INT AUTO_INCREMENT PRIMARY KEY,
  ApyNom VARCHAR(255), DNI VARCHAR(20), Perfil VARCHAR(3)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE carreras_a_cargo (
  IdCaC INT AUTO_INCREMENT PRIMARY KEY,
  IdC INT, IdD INT
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- IdC = MiMax+1 (FCarreras). AnioFIN 0 = still takes cohorts (entered before validation).
-- QMate: the number of subjects, recorded when the curriculum is validated (FMaterias).
CREATE TABLE carreras (
  IdC INT NOT NULL PRIMARY KEY,
  CodCarrera VARCHAR(20), DenomInter VARCHAR(100), Denominacion VARCHAR(255), Titulo VARCHAR(255),
  AniosAca INT, AnioINI INT, AnioFIN INT, QMate INT,
  FonoSI TINYINT(1) NOT NULL DEFAULT 0, DatosBasicos TINYINT(1) NOT NULL DEFAULT 0,
  Vigente TINYINT(1) NOT NULL DEFAULT 0, EstructuraCurricular TINYINT(1) NOT NULL DEFAULT 0,
  Act_Leg TINYINT(1) NOT NULL DEFAULT 0,
  Usuario VARCHAR(255), Fecha DATE
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- IdM = MiMax+1 (FMaterias); IdCIdM is the row id the grid selects.
CREATE TABLE materias (
  IdCIdM INT AUTO_INCREMENT PRIMARY KEY,
  IdM INT NOT NULL UNIQUE, IdC INT, AnioAca INT, Nombre VARCHAR(255), DenomInt VARCHAR(100),
  Ordenador INT, Grupos INT NOT NULL DEFAULT 1, QImpacta INT NOT NULL DEFAULT 0,
  Cuatrimestral TINYINT(1) NOT NULL DEFAULT 0, MateXGrupos TINYINT(1) NOT NULL DEFAULT 0,
  ParejaPedagogica TINYINT(1) NOT NULL DEFAULT 0, Promocional TINYINT(1) NOT NULL DEFAULT 0,
  ContraTurno TINYINT(1) NOT NULL DEFAULT 0,
  KEY (IdC)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- IdM requires IdMReq.
CREATE TABLE correlativas (
  IdCorre INT AUTO_INCREMENT PRIMARY KEY,
  IdC INT, IdM INT, IdMReq INT,
  KEY (IdM), KEY (IdMReq)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Per-student copy of correlativas with the prerequisite's state.
-- LegajoNro stays nullable: FMaterias.vb:776 (LEFT JOIN alumnos) inserts NULL when a career has no students.
CREATE TABLE correleg (
  IdCorreleg INT AUTO_INCREMENT PRIMARY KEY,
  IdC INT, LegajoNro INT, IdM INT, IdMReq INT,
  Cursada TINYINT(1) NOT NULL DEFAULT 0, Final TINYINT(1) NOT NULL DEFAULT 0,
  KEY (LegajoNro, IdM)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Students; egresados_datos and inactivos_datos hold the same columns (INSERT ... SELECT moves).
CREATE TABLE alumnos (
  IdAlum INT AUTO_INCREMENT PRIMARY KEY,
  IdC INT, LegajoNro INT, IdLegajo INT, LegajoCarrera VARCHAR(20), Cohorte INT, ApyNom VARCHAR(255),
  DNI VARCHAR(20), Email VARCHAR(255), Foto TINYINT(1) NOT NULL DEFAULT 0, Nacimiento VARCHAR(100),
  NacFecha DATE, Edad INT, Nacionalidad VARCHAR(100), LugarNac VARCHAR(255), Domicilio VARCHAR(255),
  CodPostal VARCHAR(20), Localidad VARCHAR(255), Celular VARCHAR(50), Telefono VARCHAR(50),
  TituloMedia VARCHAR(255), TituloMediaEsc VARCHAR(255), TituloMediaJur VARCHAR(255), TituloMediaAnio INT,
  OtrosEstudios TEXT, Ocupacion VARCHAR(255), LugarOcupacion VARCHAR(255), HsSemanales INT, Hijos INT,
  Egresado TINYINT(1) NOT NULL DEFAULT 0, FechaEgreso DATE, Libro VARCHAR(50), Folio VARCHAR(50),
  TelUrgencias VARCHAR(50), ApyNomAnterior VARCHAR(255), ObraSocial VARCHAR(255), MatrizLF VARCHAR(50),
  MigradoDe VARCHAR(100), DivLegajo VARCHAR(10),
  KEY (LegajoNro), KEY (IdC), KEY (DNI)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE egresados_datos LIKE alumnos;
ALTER TABLE egresados_datos CHANGE IdAlum IdEgresado INT NOT NULL AUTO_INCREMENT, DROP COLUMN DivLegajo;
CREATE TABLE inactivos_datos LIKE alumnos;
ALTER TABLE inactivos_datos DROP COLUMN DivLegajo;

-- Grades and state of one student in one subject. Situacion = secuencia.Cod; a row made with the
-- defaults (MNotas.CargaNewMatXAlumno) is what SitUnaMateUnLeg reports for it: 2, AnioCursada 0.
-- egresados_notas and inactivos_notas hold the same columns.
CREATE TABLE notas (
  IdCursante INT AUTO_INCREMENT PRIMARY KEY,
  LegajoNro INT, IdC INT, IdM INT,
  QMReq INT NOT NULL DEFAULT 0, QMReqAprob INT NOT NULL DEFAULT 0, QMReqCAprob INT NOT NULL DEFAULT 0,
  AnioCursada INT NOT NULL DEFAULT 0,
  Cuatri1 INT NOT NULL DEFAULT 0, Cuatri1Aprob VARCHAR(20) NOT NULL DEFAULT 'SC',
  Cuatri2 INT NOT NULL DEFAULT 0, Cuatri2Aprob VARCHAR(20) NOT NULL DEFAULT 'SC',
  CursadaAprobada TINYINT(1) NOT NULL DEFAULT 0, CursadaVencida TINYINT(1) NOT NULL DEFAULT 0,
  CursadaAprobDefi TINYINT(1) NOT NULL DEFAULT 0,
  FinalNota INT NOT NULL DEFAULT 0, FinalFecha DATE, FinalLibro VARCHAR(50), FinalFolio VARCHAR(50),
  AprobadoPor VARCHAR(255), AprobadoPorNota INT NOT NULL DEFAULT 0,
  Situacion INT NOT NULL DEFAULT 2, NotaDefinitiva INT NOT NULL DEFAULT 0,
  Division VARCHAR(10), IdMant INT,
  KEY (LegajoNro, IdM), KEY (IdM)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE egresados_notas LIKE notas;
ALTER TABLE egresados_notas CHANGE IdCursante IdNotaEgre INT NOT NULL AUTO_INCREMENT;
CREATE TABLE inactivos_notas LIKE notas;

-- Applicants of a cohort (FAlumnosNuevaCohorte); IdIng must stay first in its SELECT.
CREATE TABLE ingresantes (
  IdIng INT AUTO_INCREMENT PRIMARY KEY,
  IdC INT, Cohorte INT, DNI VARCHAR(20), Apellido VARCHAR(255), Nombres VARCHAR(255), Division VARCHAR(10),
  Ingresalo TINYINT(1) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE divisiones (
  IdDiv INT AUTO_INCREMENT PRIMARY KEY,
  IdC INT, AnioAca INT, AnioLec INT, Divisiones INT,
  A TINYINT(1) NOT NULL DEFAULT 0, B TINYINT(1) NOT NULL DEFAULT 0, C TINYINT(1) NOT NULL DEFAULT 0,
  D TINYINT(1) NOT NULL DEFAULT 0, E TINYINT(1) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Careers open for this year's data entry (MGral.SecuenciaCarga, FMaterias).
CREATE TABLE secuenciacarga (
  Idsec INT AUTO_INCREMENT PRIMARY KEY,
  IdC INT, Carrera VARCHAR(100), Anio INT, Usuario VARCHAR(255), Fecha DATE
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE reinscripcionanual (
  IdR INT AUTO_INCREMENT PRIMARY KEY,
  AnioLec INT, IdC INT, LegajoNro INT, IdM INT, Condicion VARCHAR(20), Fecha DATE,
  Convalidada TINYINT(1) NOT NULL DEFAULT 0, Denegada TINYINT(1) NOT NULL DEFAULT 0,
  Observada TINYINT(1) NOT NULL DEFAULT 0,
  Usuario VARCHAR(255), FechaUser DATE, Division VARCHAR(10), Grupo INT,
  KEY (LegajoNro), KEY (IdM)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Observations on a student (FObservacionesAgregar/Ver).
CREATE TABLE hisobsalu (
  Idhis INT AUTO_INCREMENT PRIMARY KEY,
  Fecha DATE, Profesor VARCHAR(255), IdP INT, IdC INT, IdM INT, LegajoNro INT, Observacion TEXT
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Yearly timetable, written by FHorarioLorveLor2: one Grupo 1 row a placed cell (its teacher in charge and titular),
-- a Grupo 2 row for the pair. Hora is shown through Hora5, Dia by its first letters.
CREATE TABLE horarioanual (
  Idhor INT AUTO_INCREMENT PRIMARY KEY,
  AnioLec INT, IdC INT, IdM INT, Division VARCHAR(10), Grupo INT, ProfeACargo VARCHAR(255),
  Dia VARCHAR(20), Hora TIME, Horas INT, Titular VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Timetable of subjects taught in groups (FHorarioMateXGrupos). Horas is written as a decimal.
CREATE TABLE horariomategrupos (
  Idhor INT AUTO_INCREMENT PRIMARY KEY,
  AnioLec INT, IdC INT, IdM INT, AnioAca INT, Grupo INT, Par VARCHAR(20), Horas DECIMAL(4,1),
  IdPaC INT, ProfeAC VARCHAR(255), IdPR INT, ProfeR VARCHAR(255),
  DiaTx VARCHAR(20), HoraTx VARCHAR(5), SedeTeoricos VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Final exam enrolments; LL1/LL2 are the two calls (grid checkboxes).
CREATE TABLE inscripcionfinal (
  Idins INT AUTO_INCREMENT PRIMARY KEY,
  IdC INT, IdM INT, LegajoNro INT, AnioLec INT, Mesa INT,
  LL1 TINYINT(1) NOT NULL DEFAULT 0, LL2 TINYINT(1) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE secuencia (
  Cod INT NOT NULL PRIMARY KEY,
  Habilitacion VARCHAR(50) NOT NULL, Situacion VARCHAR(50) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE causasad (
  IdCausa INT NOT NULL PRIMARY KEY,
  Causas VARCHAR(255) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE dias (
  Iddia INT NOT NULL PRIMARY KEY,
  Dias VARCHAR(20) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE horas (
  Idhor INT NOT NULL PRIMARY KEY,
  Horas VARCHAR(5) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Lookup rows.
-- Forms: PerfilNro >= 30 edits student data, >= 39 careers, >= 40 subjects and teachers.
-- Students and teachers stay below 30; DIR, TEC, SEC are the institution-wide roles (FCargos).
INSERT INTO perfiles (Perfil, PerfilNro) VALUES
  ('ALU', 10), ('PRO', 20), ('PRE', 30), ('JDT', 32), ('REG', 35), ('SEC', 39),
  ('DIR', 40), ('TEC', 45), ('DES', 50);

-- Codes of MNotas.SitUnaMateUnLeg; colours by code in the grids (1 red; 2, 3, 4, 8 yellow;
-- 5, 6 teal; 7 blue). Texts named by the code: 'No Habilitada', 'Puede cursar'
-- (FAlumnosReinscripAnual help), 'Cursando', 'Final Habilitado', 'Adeuda Previas'
-- (FAlumnosNotasXListado).
INSERT INTO secuencia (Cod, Habilitacion, Situacion) VALUES
  (1, 'No Habilitada', 'No Habilitada'),
  (2, 'Puede cursar', 'Puede cursar'),
  (3, 'Cursando', 'Cursando'),
  (4, 'Puede cursar', 'Cursada Vencida'),
  (5, 'Final Habilitado', 'Final Habilitado'),
  (6, 'Adeuda Previas', 'Adeuda Previas'),
  (7, 'Aprobada', 'Aprobada'),
  (8, 'Puede cursar', 'Cursada Def. Vencida');

INSERT INTO causasad (IdCausa, Causas) VALUES (1, 'Remover Carga Errónea');

INSERT INTO dias (Iddia, Dias) VALUES
  (1, 'Lunes'), (2, 'Martes'), (3, 'Miércoles'), (4, 'Jueves'), (5, 'Viernes'), (6, 'Sábado');

-- Slot start times the timetable forms name (FHorarioLorveLor2 designers): 08:00 to 20:30, and 21:30.
INSERT INTO horas (Idhor, Horas) VALUES
  (1, '08:00'), (2, '08:30'), (3, '09:00'), (4, '09:30'), (5, '10:00'), (6, '10:30'), (7, '11:00'),
  (8, '11:30'), (9, '12:00'), (10, '12:30'), (11, '13:00'), (12, '13:30'), (13, '14:00'),
  (14, '14:30'), (15, '15:00'), (16, '15:30'), (17, '16:00'), (18, '16:30'), (19, '17:00'),
  (20, '17:30'), (21, '18:00'), (22, '18:30'), (23, '19:00'), (24, '19:30'), (25, '20:00'),
  (26, '20:30'), (27, '21:30');
