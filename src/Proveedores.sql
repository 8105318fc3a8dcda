CREATE TABLE Proveedores (
    Codigo INT PRIMARY KEY,
    Nombre VARCHAR(100), NIF VARCHAR(20), Direccion VARCHAR(150), Poblacion VARCHAR(100), CP VARCHAR(10),
    Provincia VARCHAR(100), Pais VARCHAR(100), Mail VARCHAR(100), Contacto VARCHAR(100), Telefono VARCHAR(20),
    Movil VARCHAR(20), Observaciones VARCHAR(255), FormaPago VARCHAR(100), DiaPago VARCHAR(20),
    DiaVisita VARCHAR(20), Banco VARCHAR(100), Cuenta VARCHAR(40)
);
