-- Esperanto library database for MariaDB: the tables of the EsperantoEntities entity sets, the
-- label and translation tables with the view vwTraducciones, the stored procedures that the
-- function imports of EsperantoEntities call, and the seed data.
-- Loaded afresh by scripts/db.sh into an empty database.

SET NAMES utf8mb4;

CREATE TABLE Rol (
  RolId INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(50) NOT NULL
);

CREATE TABLE EstadoPrestamo (
  EstadoPrestamoId INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(50) NOT NULL
);

CREATE TABLE EstadoReserva (
  EstadoReservaId INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(50) NOT NULL
);

CREATE TABLE Autor (
  AutorId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Descripcion VARCHAR(100) NOT NULL
);

CREATE TABLE Editorial (
  EditorialId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Descripcion VARCHAR(100) NOT NULL
);

CREATE TABLE Genero (
  GeneroId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Descripcion VARCHAR(50) NOT NULL
);

CREATE TABLE IdiomaLibro (
  IdiomaId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Descripcion VARCHAR(50) NOT NULL
);

CREATE TABLE TipoDocumento (
  TipoId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Descripcion VARCHAR(50) NOT NULL
);

CREATE TABLE Usuarios (
  UserId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  NIF VARCHAR(20) NOT NULL UNIQUE,
  Nombre VARCHAR(50) NOT NULL,
  Apellido1 VARCHAR(50) NOT NULL,
  Apellido2 VARCHAR(50) NOT NULL,
  Telf VARCHAR(20) NOT NULL,
  Direccion VARCHAR(200) NOT NULL,
  Poblacion VARCHAR(100) NULL,
  Email VARCHAR(100) NOT NULL,
  Password VARCHAR(100) NULL,
  RolId INT NOT NULL,
  FechaNacimiento DATETIME NOT NULL,
  FechaAlta DATETIME NOT NULL,
  FechaBaja DATETIME NULL,
  Estado INT NOT NULL,
  IdIdioma INT NOT NULL,
  CONSTRAINT FK_Usuarios_Rol FOREIGN KEY (RolId) REFERENCES Rol (RolId)
);

CREATE TABLE Libros (
  LibroId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Titulo VARCHAR(200) NOT NULL,
  ISBN VARCHAR(20) NOT NULL,
  TipoId INT NOT NULL,
  IdiomaId INT NOT NULL,
  EditorialId INT NOT NULL,
  AutorId INT NOT NULL,
  GeneroId INT NOT NULL,
  Stock INT NOT NULL,
  Sinopsis TEXT NOT NULL,
  CONSTRAINT FK_Libros_TipoDocumento FOREIGN KEY (TipoId) REFERENCES TipoDocumento (TipoId),
  CONSTRAINT FK_Libros_IdiomaLibro FOREIGN KEY (IdiomaId) REFERENCES IdiomaLibro (IdiomaId),
  CONSTRAINT FK_Libros_Editorial FOREIGN KEY (EditorialId) REFERENCES Editorial (EditorialId),
  CONSTRAINT FK_Libros_Autor FOREIGN KEY (AutorId) REFERENCES Autor (AutorId),
  CONSTRAINT FK_Libros_Genero FOREIGN KEY (GeneroId) REFERENCES Genero (GeneroId)
);

CREATE TABLE Reservas (
  ReservaId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  UserId INT NOT NULL,
  LibroId INT NOT NULL,
  FechaReserva DATETIME NOT NULL,
  FechaCancelacion DATETIME NULL,
  EstadoReservaId INT NOT NULL,
  CONSTRAINT FK_Reservas_Usuarios FOREIGN KEY (UserId) REFERENCES Usuarios (UserId),
  CONSTRAINT FK_Reservas_Libros FOREIGN KEY (LibroId) REFERENCES Libros (LibroId),
  CONSTRAINT FK_Reservas_EstadoReserva FOREIGN KEY (EstadoReservaId) REFERENCES EstadoReserva (EstadoReservaId)
);

CREATE TABLE Prestamos (
  PrestamoId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  LibroId INT NOT NULL,
  UserId INT NOT NULL,
  FechaPrestamo DATETIME NOT NULL,
  FechaRetorno DATETIME NULL,
  Retornado BOOLEAN NOT NULL,
  ReservaId INT NOT NULL,
  EstadoPrestamoId INT NOT NULL,
  CONSTRAINT FK_Prestamos_Libros FOREIGN KEY (LibroId) REFERENCES Libros (LibroId),
  CONSTRAINT FK_Prestamos_Usuarios FOREIGN KEY (UserId) REFERENCES Usuarios (UserId),
  CONSTRAINT FK_Prestamos_Reservas FOREIGN KEY (ReservaId) REFERENCES Reservas (ReservaId),
  CONSTRAINT FK_Prestamos_EstadoPrestamo FOREIGN KEY (EstadoPrestamoId) REFERENCES EstadoPrestamo (EstadoPrestamoId)
);

-- Labels and their translations, one per language (1 Castellano, 2 Catala).
CREATE TABLE Etiquetas (
  IdEtiqueta INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Etiqueta VARCHAR(100) NOT NULL UNIQUE
);

CREATE TABLE Traducciones (
  IdEtiqueta INT NOT NULL,
  IdIdioma INT NOT NULL,
  Traduccion VARCHAR(500) NULL,
  PRIMARY KEY (IdEtiqueta, IdIdioma),
  CONSTRAINT FK_Traducciones_Etiquetas FOREIGN KEY (IdEtiqueta) REFERENCES Etiquetas (IdEtiqueta)
);

CREATE VIEW vwTraducciones AS
  SELECT t.IdIdioma, e.Etiqueta, e.IdEtiqueta, t.Traduccion
  FROM Traducciones t JOIN Etiquetas e ON e.IdEtiqueta = t.IdEtiqueta;

DELIMITER //

-- Users, roles and translations

CREATE PROCEDURE spd_Login(IN p_NIF VARCHAR(20), IN p_Password VARCHAR(100))
BEGIN
  SELECT u.* FROM Usuarios u
  WHERE u.NIF = p_NIF AND BINARY u.Password = BINARY p_Password AND u.Estado = 1;
END//

CREATE PROCEDURE spd_GetRols()
BEGIN
  SELECT r.* FROM Rol r;
END//

CREATE PROCEDURE spd_AddUser(IN p_NIF VARCHAR(20), IN p_Nombre VARCHAR(50), IN p_Apellido1 VARCHAR(50),
  IN p_Apellido2 VARCHAR(50), IN p_Telf VARCHAR(20), IN p_Direccion VARCHAR(200), IN p_Poblacion VARCHAR(100),
  IN p_Email VARCHAR(100), IN p_Password VARCHAR(100), IN p_RolId INT, IN p_FechaNacimiento DATETIME,
  IN p_FechaAlta DATETIME, IN p_FechaBaja DATETIME, IN p_Estado BOOLEAN, IN p_IdIdioma INT)
BEGIN
  DECLARE v_UserId INT DEFAULT -1;
  IF NOT EXISTS (SELECT 1 FROM Usuarios u WHERE u.NIF = p_NIF) THEN
    INSERT INTO Usuarios (NIF, Nombre, Apellido1, Apellido2, Telf, Direccion, Poblacion, Email, Password,
                          RolId, FechaNacimiento, FechaAlta, FechaBaja, Estado, IdIdioma)
    VALUES (p_NIF, p_Nombre, p_Apellido1, p_Apellido2, p_Telf, p_Direccion, p_Poblacion, p_Email, p_Password,
            p_RolId, p_FechaNacimiento, p_FechaAlta, p_FechaBaja, p_Estado, p_IdIdioma);
    SET v_UserId = LAST_INSERT_ID();
  END IF;
  SELECT v_UserId AS UserId;
END//

CREATE PROCEDURE spd_GetUser(IN p_Id INT)
BEGIN
  SELECT u.* FROM Usuarios u WHERE u.UserId = p_Id;
END//

CREATE PROCEDURE spd_UpdateUser(IN p_UserId INT, IN p_NIF VARCHAR(20), IN p_Nombre VARCHAR(50),
  IN p_Apellido1 VARCHAR(50), IN p_Apellido2 VARCHAR(50), IN p_Telf VARCHAR(20), IN p_Direccion VARCHAR(200),
  IN p_Poblacion VARCHAR(100), IN p_Email VARCHAR(100), IN p_RolId INT, IN p_FechaNacimiento DATETIME,
  IN p_FechaAlta DATETIME, IN p_FechaBaja DATETIME, IN p_Estado BOOLEAN, IN p_IdIdioma INT)
BEGIN
  DECLARE v_Filas INT;
  UPDATE Usuarios u
  SET u.NIF = p_NIF, u.Nombre = p_Nombre, u.Apellido1 = p_Apellido1, u.Apellido2 = p_Apellido2,
      u.Telf = p_Telf, u.Direccion = p_Direccion, u.Poblacion = p_Poblacion, u.Email = p_Email,
      u.RolId = p_RolId, u.FechaNacimiento = p_FechaNacimiento, u.FechaAlta = p_FechaAlta,
      u.FechaBaja = p_FechaBaja, u.Estado = p_Estado, u.IdIdioma = p_IdIdioma
  WHERE u.UserId = p_UserId;
  SET v_Filas = ROW_COUNT();
  SELECT v_Filas AS Filas;
END//

CREATE PROCEDURE spd_Recover(IN p_NIF VARCHAR(20), IN p_Email VARCHAR(100), IN p_FechaNacimiento DATETIME)
BEGIN
  SELECT u.* FROM Usuarios u
  WHERE u.NIF = p_NIF AND u.Email = p_Email AND DATE(u.FechaNacimiento) = DATE(p_FechaNacimiento);
END//

CREATE PROCEDURE spd_UpdatePass(IN p_Id INT, IN p_Password VARCHAR(100))
BEGIN
  UPDATE Usuarios u SET u.Password = p_Password WHERE u.UserId = p_Id;
END//

CREATE PROCEDURE spd_PI_Get_Traducciones(IN p_Etiqueta VARCHAR(100), IN p_IdiomaId INT)
BEGIN
  SELECT v.* FROM vwTraducciones v
  WHERE v.IdIdioma = p_IdiomaId AND (p_Etiqueta IS NULL OR p_Etiqueta = '' OR v.Etiqueta = p_Etiqueta);
END//

-- Lookups

CREATE PROCEDURE spd_GetAutores()
BEGIN
  SELECT a.* FROM Autor a;
END//

CREATE PROCEDURE spd_GetEditoriales()
BEGIN
  SELECT e.* FROM Editorial e;
END//

CREATE PROCEDURE spd_GetGeneros()
BEGIN
  SELECT g.* FROM Genero g;
END//

CREATE PROCEDURE spd_GetIdiomaLibro()
BEGIN
  SELECT i.* FROM IdiomaLibro i;
END//

CREATE PROCEDURE spd_GetTipoLibro()
BEGIN
  SELECT t.* FROM TipoDocumento t;
END//

CREATE PROCEDURE spd_GetEstadoPrestamo()
BEGIN
  SELECT e.* FROM EstadoPrestamo e;
END//

CREATE PROCEDURE spd_GetEstadoReserva()
BEGIN
  SELECT e.* FROM EstadoReserva e;
END//

DELIMITER ;

-- Seed data. Ids follow the code's enumerations; descriptions of roles, states, genres,
-- languages and types are translation labels.

INSERT INTO Rol (RolId, Descripcion) VALUES (1, 'Administrador'), (2, 'Usuario'), (3, 'Invitado');
INSERT INTO EstadoPrestamo (EstadoPrestamoId, Descripcion) VALUES (1, 'Formalizado'), (2, 'Retornado');
INSERT INTO EstadoReserva (EstadoReservaId, Descripcion) VALUES (1, 'Reservada'), (2, 'Cancelada'), (3, 'EnPrestamo');
INSERT INTO Autor (Descripcion) VALUES ('Mercè Rodoreda'), ('Miguel de Cervantes'), ('Jules Verne');
INSERT INTO Editorial (Descripcion) VALUES ('Edicions 62'), ('Alfaguara'), ('Anagrama');
INSERT INTO Genero (Descripcion) VALUES ('Novela'), ('Poesia'), ('Ensayo');
INSERT INTO IdiomaLibro (Descripcion) VALUES ('Castellano'), ('Catala'), ('Ingles');
INSERT INTO TipoDocumento (Descripcion) VALUES ('Libro'), ('Revista'), ('Comic');

-- The administrator: NIF admin, password admin.
INSERT INTO Usuarios (NIF, Nombre, Apellido1, Apellido2, Telf, Direccion, Poblacion, Email, Password,
                      RolId, FechaNacimiento, FechaAlta, FechaBaja, Estado, IdIdioma)
VALUES ('admin', 'Administrador', 'Esperanto', '', '', '', NULL, 'admin@esperanto.local', 'admin',
        1, '1980-01-01', NOW(), NULL, 1, 2);

-- Translations: label, Castellano (1), Catala (2).
CREATE TEMPORARY TABLE Seed (Etiqueta VARCHAR(100), Castellano VARCHAR(500), Catala VARCHAR(500));
INSERT INTO Seed VALUES
  ('DefaultOption', '-- Seleccione --', '-- Seleccioneu --'),
  ('Activo', 'Activo', 'Actiu'),
  ('Inactivo', 'Inactivo', 'Inactiu'),
  ('Castellano', 'Castellano', 'Castellà'),
  ('Catala', 'Catalán', 'Català'),
  ('Ingles', 'Inglés', 'Anglès'),
  ('Disponible', 'Disponible', 'Disponible'),
  ('NoDisponible', 'No disponible', 'No disponible'),
  ('Administrador', 'Administrador', 'Administrador'),
  ('Usuario', 'Usuario', 'Usuari'),
  ('Invitado', 'Invitado', 'Convidat'),
  ('Formalizado', 'Formalizado', 'Formalitzat'),
  ('Retornado', 'Retornado', 'Retornat'),
  ('Reservada', 'Reservada', 'Reservada'),
  ('Cancelada', 'Cancelada', 'Cancel·lada'),
  ('EnPrestamo', 'En préstamo', 'En préstec'),
  ('Novela', 'Novela', 'Novel·la'),
  ('Poesia', 'Poesía', 'Poesia'),
  ('Ensayo', 'Ensayo', 'Assaig'),
  ('Libro', 'Libro', 'Llibre'),
  ('Revista', 'Revista', 'Revista'),
  ('Comic', 'Cómic', 'Còmic');
INSERT INTO Etiquetas (Etiqueta) SELECT s.Etiqueta FROM Seed s;
INSERT INTO Traducciones (IdEtiqueta, IdIdioma, Traduccion)
  SELECT e.IdEtiqueta, 1, s.Castellano FROM Seed s JOIN Etiquetas e ON e.Etiqueta = s.Etiqueta
  UNION ALL
  SELECT e.IdEtiqueta, 2, s.Catala FROM Seed s JOIN Etiquetas e ON e.Etiqueta = s.Etiqueta;
DROP TEMPORARY TABLE Seed;
