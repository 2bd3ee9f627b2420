-- Almacenes: the plainest schema for the form's visible SQL and for the stubs, with sample rows.
-- Loaded afresh, as root: mariadb < src/Almacenes.sql
DROP DATABASE IF EXISTS almacenes;
CREATE DATABASE almacenes CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'almacenes'@'127.0.0.1' IDENTIFIED BY 'almacenes';
GRANT ALL ON almacenes.* TO 'almacenes'@'127.0.0.1';
USE almacenes;

-- Colours are 0xRRGGBB, drawn opaque.
CREATE TABLE familia (CodFam INT PRIMARY KEY, Descripcion VARCHAR(50) NOT NULL, ColorBoton INT NULL);
CREATE TABLE Productos (CodProd INT AUTO_INCREMENT PRIMARY KEY, Nombre VARCHAR(100) NOT NULL, CodFamilia INT,
  Stock DOUBLE NOT NULL DEFAULT 0, Coste DOUBLE, Precio DOUBLE, CodigoExtra VARCHAR(30));
CREATE TABLE Inventario (CodInventario INT, Descripcion VARCHAR(100), Observaciones VARCHAR(255), GenerarInv BOOLEAN, BorrarStock BOOLEAN);
CREATE TABLE Pedido (CodPedido INT AUTO_INCREMENT PRIMARY KEY, Descripcion VARCHAR(100), CodTipoPedido INT, Tipo INT,
  FechaCreacion VARCHAR(20), Observaciones VARCHAR(255));
CREATE TABLE Parametros (DetalleEstadoActualBaseDatos VARCHAR(20));
-- One row of colours for each form, under its assembly and type name.
CREATE TABLE Colores (Formulario VARCHAR(200) PRIMARY KEY, Padre INT, Hijo INT, Letra INT, FondoBoton INT, Foco INT, TextBox INT, Resalto INT);
CREATE TABLE Traducciones (Texto VARCHAR(100) PRIMARY KEY, Traduccion VARCHAR(100) NOT NULL);

INSERT INTO familia VALUES (1, 'Bebidas', 6737151), (2, 'Conservas', NULL), (3, 'Limpieza', 16764006);
INSERT INTO Productos (Nombre, CodFamilia, Stock, Coste, Precio, CodigoExtra) VALUES
  ('Agua 1,5 l', 1, 120, 0.18, 0.45, '8410001000011'), ('Zumo de naranja', 1, 40, 0.65, 1.20, '8410001000028'),
  ('Atún en aceite', 2, 60, 0.90, 1.75, '8410002000010'), ('Tomate triturado', 2, 35, 0.40, 0.85, '8410002000027'),
  ('Lejía 2 l', 3, 25, 0.55, 1.10, '8410003000019');
INSERT INTO Parametros VALUES ('');
INSERT INTO Colores VALUES ('AlmacenesAlmacenes.FrmAlmacenBase', 3100527, 15265524, 1052688, 13163760, 16773280, 16777215, 9494672);
INSERT INTO Traducciones VALUES ('Salir', 'Exit'), ('Aceptar', 'Accept'), ('Productos', 'Products'), ('Borrar', 'Delete');
