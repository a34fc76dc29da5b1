-- SIGA: the tables that the migration fills. Run once on the server before migrating.
CREATE TABLE Rubros (
    idRubro INT IDENTITY(1,1) PRIMARY KEY,
    IdRubroAnterior VARCHAR(10),
    Descripcion VARCHAR(50)
);

CREATE TABLE Categorias (
    idCategoria INT IDENTITY(1,1) PRIMARY KEY,
    IdCategoriaAnterior VARCHAR(10),
    Descripcion VARCHAR(50)
);

CREATE TABLE Productos (
    idProducto INT IDENTITY(1,1) PRIMARY KEY,
    IdProductoAnterior VARCHAR(10),
    Descripcion VARCHAR(50),
    idRubro INT,
    Costo DECIMAL(18,2),
    Precio DECIMAL(18,2),
    Stock DECIMAL(18,2)
);

CREATE TABLE Localidades (
    idLocalidad INT IDENTITY(1,1) PRIMARY KEY,
    CodigoPostal VARCHAR(10),
    Descripcion VARCHAR(50)
);

CREATE TABLE Zonas (
    idZona INT IDENTITY(1,1) PRIMARY KEY,
    IdZonaAnterior VARCHAR(10),
    Descripcion VARCHAR(50)
);

CREATE TABLE Clientes (
    idCliente INT IDENTITY(1,1) PRIMARY KEY,
    IdClienteAnterior VARCHAR(10),
    RazonSocial VARCHAR(50),
    Direccion VARCHAR(50),
    idLocalidad INT,
    Cuit VARCHAR(20),
    Telefono VARCHAR(30),
    LimiteCredito DECIMAL(18,2),
    Saldo DECIMAL(18,2)
);

CREATE TABLE Proveedores (
    idProveedor INT IDENTITY(1,1) PRIMARY KEY,
    IdProveedorAnterior VARCHAR(10),
    RazonSocial VARCHAR(50),
    Direccion VARCHAR(50),
    idLocalidad INT,
    Cuit VARCHAR(20),
    Telefono VARCHAR(30)
);
