-- Database of the purchase-entry page. start.sh loads it into MariaDB at every start; it keeps existing data.
CREATE DATABASE IF NOT EXISTS vidasana;
CREATE USER IF NOT EXISTS 'vidasana'@'127.0.0.1' IDENTIFIED BY 'vidasana';
GRANT ALL ON vidasana.* TO 'vidasana'@'127.0.0.1';
USE vidasana;

CREATE TABLE IF NOT EXISTS proveedor (
    nit VARCHAR(20) PRIMARY KEY,
    nombre VARCHAR(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS unidadmedida (
    idunidad INT AUTO_INCREMENT PRIMARY KEY,
    descripcion VARCHAR(50) NOT NULL
);

-- One medicine: a product (idproducto) and a medicine (idmedicina) on the page are its codt; a treatment (CodT) too.
CREATE TABLE IF NOT EXISTS medicina (
    correlativo INT AUTO_INCREMENT PRIMARY KEY,
    codt VARCHAR(20) NOT NULL UNIQUE,
    descripcion VARCHAR(100) NOT NULL,
    existencia INT NOT NULL DEFAULT 0,
    mostrarenreporte BOOLEAN NOT NULL DEFAULT FALSE
);

CREATE TABLE IF NOT EXISTS compra (
    idcompra INT AUTO_INCREMENT PRIMARY KEY,
    factura INT NOT NULL,
    serie VARCHAR(20) NOT NULL,
    nitproveedor VARCHAR(20) NOT NULL,
    fecha DATE NOT NULL,
    idusuario VARCHAR(50) NOT NULL,
    total DECIMAL(12,2) NOT NULL,
    FOREIGN KEY (nitproveedor) REFERENCES proveedor (nit)
);

CREATE TABLE IF NOT EXISTS compradetalle (
    idcompra INT NOT NULL,
    idmedicina VARCHAR(20) NOT NULL,
    idunidadmedida INT NOT NULL,
    cantidad INT NOT NULL,
    preciounitario DECIMAL(12,2) NOT NULL,
    subtotal DECIMAL(12,2) NOT NULL,
    FOREIGN KEY (idcompra) REFERENCES compra (idcompra),
    FOREIGN KEY (idmedicina) REFERENCES medicina (codt),
    FOREIGN KEY (idunidadmedida) REFERENCES unidadmedida (idunidad)
);
