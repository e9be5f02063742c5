-- Stand-in for the vendor's MySQL server (loaded into MariaDB by start.sh): the databases, users and
-- tables the programs read and write. The tables live in gemwin_gemwin (frmValteRenRegistre's
-- database, which the code also names in its UPDATEs); appdb (modValteRen's and GWnetUpd's database)
-- shows the same tables as views, so both connection strings see one set of rows.
-- The users and passwords are the placeholder values the source holds.
-- It holds no licence: no llicencies rows, and nothing here ever sets a request's Estat to 1, so
-- every registration request stays pending and every licence check is refused.
DROP DATABASE IF EXISTS appdb;
DROP DATABASE IF EXISTS gemwin_gemwin;
CREATE DATABASE gemwin_gemwin CHARACTER SET utf8mb4;
CREATE DATABASE appdb CHARACTER SET utf8mb4;
USE gemwin_gemwin;

-- Registration requests (frmValteRenRegistre, the start-up licence check). Estat: 0 pending,
-- 1 accepted, 2 rejected or deactivated, 3 removed by the user.
CREATE TABLE peticions (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  CodiEmpresa VARCHAR(20) NOT NULL,
  Usuari VARCHAR(100),
  UsuariWindows VARCHAR(100),
  NomPC VARCHAR(100),
  Programa VARCHAR(20),
  DataPeticio DATETIME,
  VersioPrograma VARCHAR(20),
  Observacions TEXT,
  IdiomaInicial VARCHAR(5),
  Estat INT NOT NULL DEFAULT 0,
  LlicenciaActivada INT NOT NULL DEFAULT 0,
  NumLlicencia VARCHAR(20) DEFAULT '',
  DataAcceptacio DATETIME NULL,
  ModificacioLlicencia INT NOT NULL DEFAULT 0
);

-- Customer companies and the modules they bought (clsMySqlEmpresa).
CREATE TABLE empreses (
  EmpCodi VARCHAR(20) PRIMARY KEY,
  EmpNom VARCHAR(100) NOT NULL DEFAULT '',
  EmpActiu TINYINT NOT NULL DEFAULT 1,
  EmpActualitzable TINYINT NOT NULL DEFAULT 1,
  EmpCostos TINYINT NOT NULL DEFAULT 0,
  EmpCartera TINYINT NOT NULL DEFAULT 0,
  EmpAmortitzacions TINYINT NOT NULL DEFAULT 0,
  EmpSII TINYINT NOT NULL DEFAULT 0
);

-- Licences granted by the vendor (clsMySqlLlicència, the start-up check, the version-check log).
CREATE TABLE llicencies (
  LlicId INT AUTO_INCREMENT PRIMARY KEY,
  LlicEmpCodi VARCHAR(20) NOT NULL,
  LlicUsuari VARCHAR(100),
  LlicUsuariWindows VARCHAR(100),
  LlicNomPC VARCHAR(100),
  LlicPrograma VARCHAR(20),
  LlicPotActualitzar TINYINT NOT NULL DEFAULT 0,
  LlicNet VARCHAR(20) NOT NULL DEFAULT '',
  LlicUltVersio VARCHAR(20) NOT NULL DEFAULT ''
);

-- Versions on offer (GWnetUpd's grid, ValteRen's periodic check).
CREATE TABLE versions (
  VerId INT AUTO_INCREMENT PRIMARY KEY,
  VerPrograma VARCHAR(20) NOT NULL,
  VerVersio VARCHAR(20) NOT NULL,
  VerZip VARCHAR(100) NOT NULL,
  VerDisponible TINYINT NOT NULL DEFAULT 1
);

-- Log of the periodic version checks (MySqlGuardarDataConsultaActualitzacions).
CREATE TABLE Consultes (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  IdLlicencia INT NOT NULL,
  IP VARCHAR(100),
  UltDatConsulta DATETIME
);

-- GWnetUpd's update log (clsMySqlActualització).
CREATE TABLE actualitzacions (
  ActId INT AUTO_INCREMENT PRIMARY KEY,
  ActDataHora DATETIME,
  ActActualitzador VARCHAR(50),
  ActActualitzadorVersio VARCHAR(20),
  ActEmpCodi VARCHAR(20),
  ActLlicUsuari VARCHAR(100),
  ActPrograma VARCHAR(20),
  ActVersioAnt VARCHAR(20),
  ActVersioDesc VARCHAR(100),
  ActResultat VARCHAR(20),
  ActObservacions TEXT,
  ActWinPc VARCHAR(100),
  ActWinUser VARCHAR(100)
);

-- A customer company, so that a registration request can be sent; it grants no licence.
INSERT INTO empreses (EmpCodi, EmpNom) VALUES ('PROVA', 'Empresa de prova');

CREATE VIEW appdb.peticions AS SELECT * FROM gemwin_gemwin.peticions;
CREATE VIEW appdb.empreses AS SELECT * FROM gemwin_gemwin.empreses;
CREATE VIEW appdb.llicencies AS SELECT * FROM gemwin_gemwin.llicencies;
CREATE VIEW appdb.versions AS SELECT * FROM gemwin_gemwin.versions;
CREATE VIEW appdb.Consultes AS SELECT * FROM gemwin_gemwin.Consultes;
CREATE VIEW appdb.actualitzacions AS SELECT * FROM gemwin_gemwin.actualitzacions;

CREATE OR REPLACE USER 'dbuser'@'localhost' IDENTIFIED BY '<mysql-password>';
CREATE OR REPLACE USER 'dbuser'@'127.0.0.1' IDENTIFIED BY '<mysql-password>';
CREATE OR REPLACE USER 'YOUR_DB_USER'@'localhost' IDENTIFIED BY 'YOUR_DB_PASSWORD';
CREATE OR REPLACE USER 'YOUR_DB_USER'@'127.0.0.1' IDENTIFIED BY 'YOUR_DB_PASSWORD';
GRANT ALL ON appdb.* TO 'dbuser'@'localhost', 'dbuser'@'127.0.0.1';
GRANT ALL ON gemwin_gemwin.* TO 'dbuser'@'localhost', 'dbuser'@'127.0.0.1', 'YOUR_DB_USER'@'localhost', 'YOUR_DB_USER'@'127.0.0.1';
