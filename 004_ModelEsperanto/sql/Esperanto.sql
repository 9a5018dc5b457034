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

-- Books. The copies out of a book are its reservations in state Reservada and its loans in state
-- Formalizado; the book is available while its Stock is above that.

CREATE FUNCTION fn_CopiasFuera(p_LibroId INT) RETURNS INT
READS SQL DATA
BEGIN
  RETURN (SELECT COUNT(*) FROM Reservas r WHERE r.LibroId = p_LibroId AND r.EstadoReservaId = 1)
       + (SELECT COUNT(*) FROM Prestamos p WHERE p.LibroId = p_LibroId AND p.EstadoPrestamoId = 1);
END//

CREATE FUNCTION fn_Prestado(p_LibroId INT) RETURNS BOOLEAN
READS SQL DATA
BEGIN
  RETURN EXISTS (SELECT 1 FROM Prestamos p WHERE p.LibroId = p_LibroId AND p.EstadoPrestamoId = 1);
END//

CREATE PROCEDURE spd_GetLibro(IN p_LibroId INT)
BEGIN
  SELECT l.* FROM Libros l WHERE l.LibroId = p_LibroId;
END//

CREATE PROCEDURE spd_AddLibro(IN p_Titulo VARCHAR(200), IN p_ISBN VARCHAR(20), IN p_TipoId INT, IN p_IdiomaId INT,
  IN p_EditorialId INT, IN p_AutorId INT, IN p_GeneroId INT, IN p_Stock INT, IN p_Sinopsis TEXT)
BEGIN
  DECLARE v_LibroId INT;
  INSERT INTO Libros (Titulo, ISBN, TipoId, IdiomaId, EditorialId, AutorId, GeneroId, Stock, Sinopsis)
  VALUES (p_Titulo, p_ISBN, p_TipoId, p_IdiomaId, p_EditorialId, p_AutorId, p_GeneroId, p_Stock, p_Sinopsis);
  SET v_LibroId = LAST_INSERT_ID();
  SELECT v_LibroId AS LibroId;
END//

CREATE PROCEDURE spd_UpdateLibro(IN p_LibroId INT, IN p_Titulo VARCHAR(200), IN p_ISBN VARCHAR(20), IN p_TipoId INT,
  IN p_IdiomaId INT, IN p_EditorialId INT, IN p_AutorId INT, IN p_GeneroId INT, IN p_Stock INT, IN p_Sinopsis TEXT)
BEGIN
  UPDATE Libros l
  SET l.Titulo = p_Titulo, l.ISBN = p_ISBN, l.TipoId = p_TipoId, l.IdiomaId = p_IdiomaId,
      l.EditorialId = p_EditorialId, l.AutorId = p_AutorId, l.GeneroId = p_GeneroId, l.Stock = p_Stock,
      l.Sinopsis = p_Sinopsis
  WHERE l.LibroId = p_LibroId;
END//

-- Disponibilidad: 1 available, 2 not available. Prestado: 1 has a loan in state Formalizado, 2 has none.
CREATE PROCEDURE spd_SearchLibros(IN p_Titulo VARCHAR(200), IN p_EditorialId INT, IN p_Autor INT, IN p_Genero INT,
  IN p_Disponibilidad INT, IN p_ISBN VARCHAR(20), IN p_IdiomaId INT, IN p_TipoId INT, IN p_Prestado INT)
BEGIN
  SELECT l.* FROM Libros l
  WHERE (p_Titulo IS NULL OR p_Titulo = '' OR l.Titulo LIKE CONCAT('%', p_Titulo, '%'))
    AND (p_EditorialId IS NULL OR p_EditorialId = -1 OR l.EditorialId = p_EditorialId)
    AND (p_Autor IS NULL OR p_Autor = -1 OR l.AutorId = p_Autor)
    AND (p_Genero IS NULL OR p_Genero = -1 OR l.GeneroId = p_Genero)
    AND (p_ISBN IS NULL OR p_ISBN = '' OR l.ISBN LIKE CONCAT('%', p_ISBN, '%'))
    AND (p_IdiomaId IS NULL OR p_IdiomaId = -1 OR l.IdiomaId = p_IdiomaId)
    AND (p_TipoId IS NULL OR p_TipoId = -1 OR l.TipoId = p_TipoId)
    AND (p_Disponibilidad IS NULL OR p_Disponibilidad = -1
         OR (p_Disponibilidad = 1 AND l.Stock > fn_CopiasFuera(l.LibroId))
         OR (p_Disponibilidad = 2 AND l.Stock <= fn_CopiasFuera(l.LibroId)))
    AND (p_Prestado IS NULL OR p_Prestado = -1
         OR (p_Prestado = 1 AND fn_Prestado(l.LibroId)) OR (p_Prestado = 2 AND NOT fn_Prestado(l.LibroId)));
END//

-- Reservations

CREATE PROCEDURE spd_AddReserva(IN p_UserId INT, IN p_LibroId INT)
BEGIN
  DECLARE v_ReservaId INT;
  IF (SELECT l.Stock FROM Libros l WHERE l.LibroId = p_LibroId) > fn_CopiasFuera(p_LibroId) THEN
    INSERT INTO Reservas (UserId, LibroId, FechaReserva, FechaCancelacion, EstadoReservaId)
    VALUES (p_UserId, p_LibroId, NOW(), NULL, 1);
    SET v_ReservaId = LAST_INSERT_ID();
  END IF;
  SELECT r.* FROM Reservas r WHERE r.ReservaId = v_ReservaId;
END//

CREATE PROCEDURE spd_CancelarReserva(IN p_ReservaId INT)
BEGIN
  UPDATE Reservas r SET r.EstadoReservaId = 2, r.FechaCancelacion = NOW()
  WHERE r.ReservaId = p_ReservaId AND r.EstadoReservaId = 1;
  SELECT r.* FROM Reservas r WHERE r.ReservaId = p_ReservaId;
END//

CREATE PROCEDURE spd_GetReservasByUserId(IN p_UserId INT)
BEGIN
  SELECT r.* FROM Reservas r WHERE r.UserId = p_UserId AND r.EstadoReservaId = 1;
END//

CREATE PROCEDURE spd_GetReservaByReservaId(IN p_ReservaId INT)
BEGIN
  SELECT r.* FROM Reservas r WHERE r.ReservaId = p_ReservaId;
END//

CREATE PROCEDURE spd_SearchReservas(IN p_UserId INT, IN p_NIF VARCHAR(20), IN p_ReservaId INT, IN p_Titulo VARCHAR(200),
  IN p_Autor INT, IN p_EstadoReserva INT, IN p_ISBN VARCHAR(20), IN p_FechaReservaIni DATETIME,
  IN p_FechaReservaFin DATETIME, IN p_FechaCancelacionIni DATETIME, IN p_FechaCancelacionFin DATETIME)
BEGIN
  SELECT r.* FROM Reservas r
  JOIN Libros l ON l.LibroId = r.LibroId
  JOIN Usuarios u ON u.UserId = r.UserId
  WHERE (p_UserId IS NULL OR p_UserId = -1 OR r.UserId = p_UserId)
    AND (p_NIF IS NULL OR p_NIF = '' OR u.NIF LIKE CONCAT('%', p_NIF, '%'))
    AND (p_ReservaId IS NULL OR p_ReservaId = -1 OR r.ReservaId = p_ReservaId)
    AND (p_Titulo IS NULL OR p_Titulo = '' OR l.Titulo LIKE CONCAT('%', p_Titulo, '%'))
    AND (p_Autor IS NULL OR p_Autor = -1 OR l.AutorId = p_Autor)
    AND (p_EstadoReserva IS NULL OR p_EstadoReserva = -1 OR r.EstadoReservaId = p_EstadoReserva)
    AND (p_ISBN IS NULL OR p_ISBN = '' OR l.ISBN LIKE CONCAT('%', p_ISBN, '%'))
    AND (p_FechaReservaIni IS NULL OR DATE(r.FechaReserva) >= DATE(p_FechaReservaIni))
    AND (p_FechaReservaFin IS NULL OR DATE(r.FechaReserva) <= DATE(p_FechaReservaFin))
    AND (p_FechaCancelacionIni IS NULL OR DATE(r.FechaCancelacion) >= DATE(p_FechaCancelacionIni))
    AND (p_FechaCancelacionFin IS NULL OR DATE(r.FechaCancelacion) <= DATE(p_FechaCancelacionFin));
END//

-- Loans

CREATE PROCEDURE spd_AddPrestamo(IN p_ReservaId INT)
BEGIN
  DECLARE v_PrestamoId INT;
  IF EXISTS (SELECT 1 FROM Reservas r WHERE r.ReservaId = p_ReservaId AND r.EstadoReservaId = 1) THEN
    INSERT INTO Prestamos (LibroId, UserId, FechaPrestamo, FechaRetorno, Retornado, ReservaId, EstadoPrestamoId)
    SELECT r.LibroId, r.UserId, NOW(), NULL, FALSE, r.ReservaId, 1 FROM Reservas r WHERE r.ReservaId = p_ReservaId;
    SET v_PrestamoId = LAST_INSERT_ID();
    UPDATE Reservas r SET r.EstadoReservaId = 3 WHERE r.ReservaId = p_ReservaId;
  END IF;
  SELECT p.* FROM Prestamos p WHERE p.PrestamoId = v_PrestamoId;
END//

CREATE PROCEDURE spd_GetPrestamosByUserId(IN p_UserId INT)
BEGIN
  SELECT p.* FROM Prestamos p WHERE p.UserId = p_UserId AND p.EstadoPrestamoId = 1;
END//

CREATE PROCEDURE spd_GetPrestamoByPrestamoId(IN p_PrestamoId INT)
BEGIN
  SELECT p.* FROM Prestamos p WHERE p.PrestamoId = p_PrestamoId;
END//

CREATE PROCEDURE spd_RetornarPestamo(IN p_PrestamoId INT)
BEGIN
  DECLARE v_PrestamoId INT;
  UPDATE Prestamos p SET p.Retornado = TRUE, p.FechaRetorno = NOW(), p.EstadoPrestamoId = 2
  WHERE p.PrestamoId = p_PrestamoId AND NOT p.Retornado;
  IF ROW_COUNT() > 0 THEN
    SET v_PrestamoId = p_PrestamoId;
  END IF;
  SELECT p.* FROM Prestamos p WHERE p.PrestamoId = v_PrestamoId;
END//

-- FueraPlazo: 1 keeps the loans whose return day (FechaRetorno, or today when not returned) is more
-- than FechaRetornaMax days after FechaPrestamo, 2 keeps the others.
CREATE PROCEDURE spd_SearchPrestamos(IN p_UserId INT, IN p_NIF VARCHAR(20), IN p_PrestamoId INT, IN p_Titulo VARCHAR(200),
  IN p_Autor INT, IN p_EstadoPrestamo INT, IN p_ISBN VARCHAR(20), IN p_FechaPrestamoIni DATETIME,
  IN p_FechaPrestamoFin DATETIME, IN p_FechaRetornoIni DATETIME, IN p_FechaRetornoFin DATETIME,
  IN p_FueraPlazo INT, IN p_FechaRetornaMax INT)
BEGIN
  SELECT p.* FROM Prestamos p
  JOIN Libros l ON l.LibroId = p.LibroId
  JOIN Usuarios u ON u.UserId = p.UserId
  WHERE (p_UserId IS NULL OR p_UserId = -1 OR p.UserId = p_UserId)
    AND (p_NIF IS NULL OR p_NIF = '' OR u.NIF LIKE CONCAT('%', p_NIF, '%'))
    AND (p_PrestamoId IS NULL OR p_PrestamoId = -1 OR p.PrestamoId = p_PrestamoId)
    AND (p_Titulo IS NULL OR p_Titulo = '' OR l.Titulo LIKE CONCAT('%', p_Titulo, '%'))
    AND (p_Autor IS NULL OR p_Autor = -1 OR l.AutorId = p_Autor)
    AND (p_EstadoPrestamo IS NULL OR p_EstadoPrestamo = -1 OR p.EstadoPrestamoId = p_EstadoPrestamo)
    AND (p_ISBN IS NULL OR p_ISBN = '' OR l.ISBN LIKE CONCAT('%', p_ISBN, '%'))
    AND (p_FechaPrestamoIni IS NULL OR DATE(p.FechaPrestamo) >= DATE(p_FechaPrestamoIni))
    AND (p_FechaPrestamoFin IS NULL OR DATE(p.FechaPrestamo) <= DATE(p_FechaPrestamoFin))
    AND (p_FechaRetornoIni IS NULL OR DATE(p.FechaRetorno) >= DATE(p_FechaRetornoIni))
    AND (p_FechaRetornoFin IS NULL OR DATE(p.FechaRetorno) <= DATE(p_FechaRetornoFin))
    AND (p_FueraPlazo IS NULL OR p_FueraPlazo = -1
         OR (p_FueraPlazo = 1 AND DATEDIFF(COALESCE(p.FechaRetorno, NOW()), p.FechaPrestamo) > p_FechaRetornaMax)
         OR (p_FueraPlazo = 2 AND DATEDIFF(COALESCE(p.FechaRetorno, NOW()), p.FechaPrestamo) <= p_FechaRetornaMax));
END//

-- Prestado: 1 has a loan in state Formalizado, 2 has none.
CREATE PROCEDURE spd_SearchUser(IN p_Nombre VARCHAR(50), IN p_Apellido1 VARCHAR(50), IN p_Apellido2 VARCHAR(50),
  IN p_Telefono VARCHAR(20), IN p_NIF VARCHAR(20), IN p_Poblacion VARCHAR(100), IN p_Rol INT, IN p_Estado INT,
  IN p_Prestado INT)
BEGIN
  SELECT u.* FROM Usuarios u
  WHERE (p_Nombre IS NULL OR p_Nombre = '' OR u.Nombre LIKE CONCAT('%', p_Nombre, '%'))
    AND (p_Apellido1 IS NULL OR p_Apellido1 = '' OR u.Apellido1 LIKE CONCAT('%', p_Apellido1, '%'))
    AND (p_Apellido2 IS NULL OR p_Apellido2 = '' OR u.Apellido2 LIKE CONCAT('%', p_Apellido2, '%'))
    AND (p_Telefono IS NULL OR p_Telefono = '' OR u.Telf LIKE CONCAT('%', p_Telefono, '%'))
    AND (p_NIF IS NULL OR p_NIF = '' OR u.NIF LIKE CONCAT('%', p_NIF, '%'))
    AND (p_Poblacion IS NULL OR p_Poblacion = '' OR u.Poblacion LIKE CONCAT('%', p_Poblacion, '%'))
    AND (p_Rol IS NULL OR p_Rol = -1 OR u.RolId = p_Rol)
    AND (p_Estado IS NULL OR p_Estado = -1 OR u.Estado = p_Estado)
    AND (p_Prestado IS NULL OR p_Prestado = -1
         OR (p_Prestado = 1 AND EXISTS (SELECT 1 FROM Prestamos p WHERE p.UserId = u.UserId AND p.EstadoPrestamoId = 1))
         OR (p_Prestado = 2 AND NOT EXISTS (SELECT 1 FROM Prestamos p WHERE p.UserId = u.UserId AND p.EstadoPrestamoId = 1)));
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

INSERT INTO Libros (Titulo, ISBN, TipoId, IdiomaId, EditorialId, AutorId, GeneroId, Stock, Sinopsis) VALUES
  ('La plaça del Diamant', '9788429771000', 1, 2, 1, 1, 1, 2, 'La Colometa explica la seva vida a la Barcelona de la República i la guerra.'),
  ('Don Quijote de la Mancha', '9788420412146', 1, 1, 2, 2, 1, 3, 'Un hidalgo que ha leído demasiados libros de caballerías sale a deshacer entuertos.'),
  ('Veinte mil leguas de viaje submarino', '9788491050599', 1, 1, 3, 3, 1, 1, 'El capitán Nemo y el Nautilus recorren los océanos.');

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
  ('Comic', 'Cómic', 'Còmic'),
  ('Bienvenida', 'Bienvenido a la biblioteca', 'Benvingut a la biblioteca'),
  ('Inicio', 'Inicio', 'Inici'),
  ('Libros', 'Libros', 'Llibres'),
  ('NuevoLibro', 'Nuevo libro', 'Nou llibre'),
  ('Reservas', 'Reservas', 'Reserves'),
  ('Prestamos', 'Préstamos', 'Préstecs'),
  ('Usuarios', 'Usuarios', 'Usuaris'),
  ('Perfil', 'Perfil', 'Perfil'),
  ('Registro', 'Registro', 'Registre'),
  ('RecuperarPassword', 'Recuperar la contraseña', 'Recuperar la contrasenya'),
  ('NIF', 'NIF', 'NIF'),
  ('Password', 'Contraseña', 'Contrasenya'),
  ('NuevaPassword', 'Nueva contraseña', 'Nova contrasenya'),
  ('Entrar', 'Entrar', 'Entra'),
  ('EntrarInvitado', 'Entrar como invitado', 'Entra com a convidat'),
  ('Nombre', 'Nombre', 'Nom'),
  ('Apellido1', 'Primer apellido', 'Primer cognom'),
  ('Apellido2', 'Segundo apellido', 'Segon cognom'),
  ('Telefono', 'Teléfono', 'Telèfon'),
  ('Direccion', 'Dirección', 'Adreça'),
  ('Poblacion', 'Población', 'Població'),
  ('Email', 'Correo electrónico', 'Correu electrònic'),
  ('FechaNacimiento', 'Fecha de nacimiento (dd/mm/aaaa)', 'Data de naixement (dd/mm/aaaa)'),
  ('Idioma', 'Idioma', 'Idioma'),
  ('Rol', 'Rol', 'Rol'),
  ('Estado', 'Estado', 'Estat'),
  ('Prestado', 'Con préstamo', 'Amb préstec'),
  ('Guardar', 'Guardar', 'Desa'),
  ('Buscar', 'Buscar', 'Cerca'),
  ('Comprobar', 'Comprobar', 'Comprova'),
  ('BuscarUsuarios', 'Buscar usuarios', 'Cercar usuaris'),
  ('Error', 'Error', 'Error'),
  ('ErrorTexto', 'No se ha podido completar la operación.', 'No s''ha pogut completar l''operació.'),
  ('BuscarLibros', 'Buscar libros', 'Cercar llibres'),
  ('BuscarReservas', 'Buscar reservas', 'Cercar reserves'),
  ('BuscarPrestamos', 'Buscar préstamos', 'Cercar préstecs'),
  ('Titulo', 'Título', 'Títol'),
  ('Autor', 'Autor', 'Autor'),
  ('Editorial', 'Editorial', 'Editorial'),
  ('Genero', 'Género', 'Gènere'),
  ('Tipo', 'Tipo', 'Tipus'),
  ('ISBN', 'ISBN', 'ISBN'),
  ('Stock', 'Ejemplares', 'Exemplars'),
  ('Sinopsis', 'Sinopsis', 'Sinopsi'),
  ('Disponibilidad', 'Disponibilidad', 'Disponibilitat'),
  ('Detalle', 'Detalle', 'Detall'),
  ('Editar', 'Editar', 'Edita'),
  ('Reservar', 'Reservar', 'Reserva'),
  ('Cancelar', 'Cancelar', 'Cancel·la'),
  ('Prestar', 'Prestar', 'Presta'),
  ('Retornar', 'Devolver', 'Retorna'),
  ('Reserva', 'Reserva', 'Reserva'),
  ('Prestamo', 'Préstamo', 'Préstec'),
  ('FechaReserva', 'Fecha de reserva', 'Data de reserva'),
  ('FechaCancelacion', 'Fecha de cancelación', 'Data de cancel·lació'),
  ('FechaPrestamo', 'Fecha de préstamo', 'Data de préstec'),
  ('FechaRetorno', 'Fecha de devolución', 'Data de retorn'),
  ('FueraPlazo', 'Fuera de plazo', 'Fora de termini');
INSERT INTO Etiquetas (Etiqueta) SELECT s.Etiqueta FROM Seed s;
INSERT INTO Traducciones (IdEtiqueta, IdIdioma, Traduccion)
  SELECT e.IdEtiqueta, 1, s.Castellano FROM Seed s JOIN Etiquetas e ON e.Etiqueta = s.Etiqueta
  UNION ALL
  SELECT e.IdEtiqueta, 2, s.Catala FROM Seed s JOIN Etiquetas e ON e.Etiqueta = s.Etiqueta;
DROP TEMPORARY TABLE Seed;
