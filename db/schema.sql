-- Database schema shared by 001_FacturaCR, 002_DownloadGmail, 005_Backup (restore), 006_RevisorConsecutivos
-- and 007_PointOfSale. Tables and columns are the ones the programs' SQL reads and writes; names are spelled
-- as the code spells them. The programs write table names in mixed case (FacturaElectronica, facturaelectronica),
-- so the server runs with lower_case_table_names=1 and the tables here are created in lower case.
-- Load: mysql pos < db/schema.sql  (db/setup.sh does it).
SET NAMES utf8mb4;

-- read/written by: frmAbonoCompra, frmCompraXml, frmListaComprasCredito, frmPagoFacturasCompra
CREATE TABLE `abonocompra` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdCompra` INT DEFAULT 0,
  `Fecha` DATETIME NULL,
  `TipoDocumento` VARCHAR(255) DEFAULT '',
  `IdProveedor` INT DEFAULT 0,
  `IdCaja` INT DEFAULT 0,
  `IdCajero` INT DEFAULT 0,
  `Abono` DOUBLE DEFAULT 0,
  `Saldo` DOUBLE DEFAULT 0,
  `MedioPago` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: RevisorConsecutividad, frmAbonoFactura, frmFactura.3, frmGestionTactil.4, frmListaFacturasCredito, frmPagoFacturasVenta and 1 more
CREATE TABLE `abonoventa` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdFactura` INT DEFAULT 0,
  `Fecha` DATETIME NULL,
  `TipoDocumento` VARCHAR(255) DEFAULT '',
  `IdCliente` INT DEFAULT 0,
  `IdCaja` INT DEFAULT 0,
  `IdCajero` INT DEFAULT 0,
  `Abono` DOUBLE DEFAULT 0,
  `Saldo` DOUBLE DEFAULT 0,
  `MedioPago` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmAbrirCajon
CREATE TABLE `abrircajon` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Fecha` DATETIME NULL,
  `IdCaja` INT DEFAULT 0,
  `IdCajero` INT DEFAULT 0,
  `Motivo` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmRegistroActividadEmisor
CREATE TABLE `actividadesemisor` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Codigo` VARCHAR(255) DEFAULT '',
  `Descripcion` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmFactura.5, frmGestionTactil.7, frmRegistroActividadReceptor, frmRestaurante.8
CREATE TABLE `actividadesreceptor` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdCliente` INT DEFAULT 0,
  `Codigo` VARCHAR(255) DEFAULT '',
  `Descripcion` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: ConsultasSQL, frmAperturaDeCaja, frmCierreDeCaja
CREATE TABLE `arqueocajas` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `EstadoCaja` VARCHAR(255) DEFAULT '',
  `IdCaja` INT DEFAULT 0,
  `FechaInicio` DATETIME NULL,
  `IdCajero` INT DEFAULT 0,
  `HoraInicio` VARCHAR(20) DEFAULT '',
  `EfectivoInicio` DOUBLE DEFAULT 0,
  `FechaCierre` DATETIME NULL,
  `HoraCierre` VARCHAR(20) DEFAULT '',
  `EfectivoCierre` DOUBLE DEFAULT 0,
  `EfectivoVenta` DOUBLE DEFAULT 0,
  `VentaTarjeta` DOUBLE DEFAULT 0,
  `PagosRecibidos` DOUBLE DEFAULT 0,
  `VentaContado` DOUBLE DEFAULT 0,
  `VentaCredito` DOUBLE DEFAULT 0,
  `NotaCredito` DOUBLE DEFAULT 0,
  `Cheque` DOUBLE DEFAULT 0,
  `Transferencia` DOUBLE DEFAULT 0,
  `RecaudadoTerceros` DOUBLE DEFAULT 0,
  `SinpeMovil` DOUBLE DEFAULT 0,
  `PlataformaDigital` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmRegistroTerminales
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
CREATE TABLE `bodegas` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmListaCabys
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
CREATE TABLE `cabys` (
  `Codigo` VARCHAR(50) NOT NULL,
  `Detalle` VARCHAR(255) DEFAULT '',
  `Impuesto` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Codigo`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: ConsultasSQL, frmAperturaDeCaja, frmCierreDeCaja, frmSelelecionarCajero
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
CREATE TABLE `cajeros` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  `Cedula` VARCHAR(255) DEFAULT '',
  `Telefono` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: ConsultasSQL, frmGestionTactil.3, frmListaCategorias, frmRestaurante.3
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
CREATE TABLE `categorias` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  `Foto` TEXT NULL DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: ConsultasSQL
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
-- only ConsultasSQL.BuscarEstadoDeCaja(_old) reads it (IdCaja, EstadoCaja), and nothing calls those subs.
CREATE TABLE `cierrecajas` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdCaja` INT DEFAULT 0,
  `EstadoCaja` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: ConsultasSQL, Invoice, frmCorreosDocumentos, frmGestionTactil.5, frmImprimirDocumentoEstimado, frmImprimirDocumentoVenta and 15 more
CREATE TABLE `clientes` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `NombreComercial` VARCHAR(255) DEFAULT '',
  `Representante` VARCHAR(255) DEFAULT '',
  `Cedula` VARCHAR(255) DEFAULT '',
  `TipoCedula` VARCHAR(255) DEFAULT '',
  `Telefono` VARCHAR(255) DEFAULT '',
  `CorreoElectronico` VARCHAR(255) DEFAULT '',
  `MedioPago` VARCHAR(255) DEFAULT '',
  `Condicion` VARCHAR(255) DEFAULT '',
  `Precio` VARCHAR(50) DEFAULT '',
  `Plazo` VARCHAR(255) DEFAULT '',
  `CreditoMaximo` DOUBLE DEFAULT 0,
  `Direccion` TEXT NULL DEFAULT '',
  `Exoneracion` TINYINT(1) DEFAULT 0,
  `TipoDocumentoEX` VARCHAR(255) DEFAULT '',
  `NumeroDocumentoEX` VARCHAR(255) DEFAULT '',
  `Articulo` VARCHAR(255) DEFAULT '',
  `Inciso` VARCHAR(255) DEFAULT '',
  `CodigoInstitucion` VARCHAR(255) DEFAULT '',
  `FechaEmisionEX` VARCHAR(30) DEFAULT '',
  `TarifaExonerada` VARCHAR(20) DEFAULT '',
  `CodigoActividad` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: ExchangeRate, Invoice, frmEstimado, frmFactura.2, frmGestionTactil.2, frmRestaurante.2
CREATE TABLE `codigomoneda` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  `TipoCambio` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmGestionTactil.3, frmListaPlus, frmRestaurante.2, frmRestaurante.3
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
CREATE TABLE `codigoplus` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Codigo` VARCHAR(50) NOT NULL,
  `Detalle` VARCHAR(255) DEFAULT '',
  `Foto` TEXT NULL DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmBuscarXmlCompra, frmCompraXml, frmListaCodigosXproveedor, frmListaXmlCompra, frmRevizarCabys, frmVerXmlCompra
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
CREATE TABLE `codigoproveedor` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdProveedor` INT DEFAULT 0,
  `CodigoProveedor` VARCHAR(255) DEFAULT '',
  `CodigoAlmacen` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmEstimado, frmFactura.2, frmGestionTactil.2, frmRestaurante.2
CREATE TABLE `codigosreferencia` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmAbonoCompra, frmCompraXml, frmEtiquetaXcompra, frmGraficoComprasXfecha, frmImprimirDocumentoCompra, frmListaComprasCredito and 5 more
CREATE TABLE `compra` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Estado` VARCHAR(255) DEFAULT '',
  `IdProveedor` INT DEFAULT 0,
  `MedioPago` VARCHAR(255) DEFAULT '',
  `Fecha` DATETIME NULL,
  `Hora` VARCHAR(20) DEFAULT '',
  `Condicion` VARCHAR(255) DEFAULT '',
  `IdCaja` INT DEFAULT 0,
  `IdCajero` INT DEFAULT 0,
  `SubTotal` DOUBLE DEFAULT 0,
  `DescTotal` DOUBLE DEFAULT 0,
  `Exento` DOUBLE DEFAULT 0,
  `Gravado` DOUBLE DEFAULT 0,
  `ImpVenta` DOUBLE DEFAULT 0,
  `Total` DOUBLE DEFAULT 0,
  `CodigoReferencia` VARCHAR(255) DEFAULT '',
  `ClaveReferencia` VARCHAR(255) DEFAULT '',
  `CodigoMoneda` VARCHAR(255) DEFAULT '',
  `CodigoPago` VARCHAR(255) DEFAULT '',
  `Plazo` VARCHAR(255) DEFAULT '',
  `Nota` TEXT NULL DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmCompraXml, frmEtiquetaXcompra, frmImprimirDocumentoCompra, frmReporteComprasXiva
CREATE TABLE `compradetalle` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdCompra` INT DEFAULT 0,
  `IdProducto` VARCHAR(255) DEFAULT '',
  `Cantidad` DOUBLE DEFAULT 0,
  `Precio` DOUBLE DEFAULT 0,
  `Impuesto` DOUBLE DEFAULT 0,
  `Descuento` DOUBLE DEFAULT 0,
  `MontoDescuento` DOUBLE DEFAULT 0,
  `TotalLinea` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmCompraXml
CREATE TABLE `compraxml` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdCompra` INT DEFAULT 0,
  `Fecha` DATETIME NULL,
  `ClaveCompra` VARCHAR(255) DEFAULT '',
  `NombreArchivo` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmRegistroClientes, frmRegistroProveedores
CREATE TABLE `condicionesventa` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: ConsultasSQL, frmConfiguracionTPV
CREATE TABLE `configuracion` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `HttpURL` VARCHAR(255) DEFAULT '',
  `ModoUso` INT DEFAULT 1,
  `ImpresoraCocina` VARCHAR(255) DEFAULT '',
  `Medida` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmImprimirDocumentoCompra
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
CREATE TABLE `cotizacion` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdProveedor` INT DEFAULT 0,
  `MedioPago` VARCHAR(255) DEFAULT '',
  `Fecha` DATETIME NULL,
  `Hora` VARCHAR(20) DEFAULT '',
  `Condicion` VARCHAR(255) DEFAULT '',
  `Estado` VARCHAR(255) DEFAULT '',
  `IdCaja` INT DEFAULT 0,
  `IdCajero` INT DEFAULT 0,
  `SubTotal` DOUBLE DEFAULT 0,
  `DescTotal` DOUBLE DEFAULT 0,
  `Exento` DOUBLE DEFAULT 0,
  `Gravado` DOUBLE DEFAULT 0,
  `ImpVenta` DOUBLE DEFAULT 0,
  `Total` DOUBLE DEFAULT 0,
  `CodigoReferencia` VARCHAR(255) DEFAULT '',
  `ClaveReferencia` VARCHAR(255) DEFAULT '',
  `CodigoMoneda` VARCHAR(255) DEFAULT '',
  `CodigoPago` VARCHAR(255) DEFAULT '',
  `Plazo` VARCHAR(255) DEFAULT '',
  `Nota` TEXT NULL DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmImprimirDocumentoCompra
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
CREATE TABLE `cotizaciondetalle` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdProducto` VARCHAR(255) DEFAULT '',
  `Cantidad` DOUBLE DEFAULT 0,
  `Precio` DOUBLE DEFAULT 0,
  `Impuesto` DOUBLE DEFAULT 0,
  `Descuento` DOUBLE DEFAULT 0,
  `MontoDescuento` DOUBLE DEFAULT 0,
  `TotalLinea` DOUBLE DEFAULT 0,
  `IdCotizacion` INT DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: Configuracion, ConsultasSQL
CREATE TABLE `empresa` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `NombreComercial` VARCHAR(255) DEFAULT '',
  `Representante` VARCHAR(255) DEFAULT '',
  `Cedula` VARCHAR(255) DEFAULT '',
  `TipoCedula` VARCHAR(255) DEFAULT '',
  `Direccion1` TEXT NULL DEFAULT '',
  `Direccion2` TEXT NULL DEFAULT '',
  `Telefono` VARCHAR(255) DEFAULT '',
  `Celular` VARCHAR(255) DEFAULT '',
  `Fax` VARCHAR(255) DEFAULT '',
  `CorreoElectronico` VARCHAR(255) DEFAULT '',
  `Web` VARCHAR(255) DEFAULT '',
  `RegistroTributario` VARCHAR(255) DEFAULT '',
  `CodigoBarrio` VARCHAR(255) DEFAULT '',
  `Barrio` VARCHAR(255) DEFAULT '',
  `Distrito` VARCHAR(255) DEFAULT '',
  `CodigoDistrito` VARCHAR(255) DEFAULT '',
  `CodigoCanton` VARCHAR(255) DEFAULT '',
  `Canton` VARCHAR(255) DEFAULT '',
  `CodigoProvincia` VARCHAR(255) DEFAULT '',
  `Provincia` VARCHAR(255) DEFAULT '',
  `CodigoPais` VARCHAR(255) DEFAULT '',
  `Pais` VARCHAR(255) DEFAULT '',
  `CodigoPostal` VARCHAR(255) DEFAULT '',
  `CasaMatriz` VARCHAR(255) DEFAULT '',
  `Terminal` VARCHAR(255) DEFAULT '',
  `CodigoActividad` VARCHAR(255) DEFAULT '',
  `ProveedorSistemas` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: ConsultasSQL
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
CREATE TABLE `encabezados` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Encabezado1` VARCHAR(255) DEFAULT '',
  `Encabezado2` VARCHAR(255) DEFAULT '',
  `Encabezado3` VARCHAR(255) DEFAULT '',
  `Encabezado4` VARCHAR(255) DEFAULT '',
  `Encabezado5` VARCHAR(255) DEFAULT '',
  `Encabezado6` VARCHAR(255) DEFAULT '',
  `Encabezado7` VARCHAR(255) DEFAULT '',
  `Pie1` VARCHAR(255) DEFAULT '',
  `Pie2` VARCHAR(255) DEFAULT '',
  `Pie3` VARCHAR(255) DEFAULT '',
  `Pie4` VARCHAR(255) DEFAULT '',
  `Pie5` VARCHAR(255) DEFAULT '',
  `Medida` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmCorreosDocumentos, frmEstimado, frmFactura.5, frmImprimirDocumentoEstimado, frmListaEstimados, frmMenuEstimados
CREATE TABLE `estimado` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdCliente` INT DEFAULT 0,
  `MedioPago` VARCHAR(255) DEFAULT '',
  `Fecha` DATETIME NULL,
  `Hora` VARCHAR(20) DEFAULT '',
  `Condicion` VARCHAR(255) DEFAULT '',
  `Estado` VARCHAR(255) DEFAULT '',
  `IdCaja` INT DEFAULT 0,
  `IdCajero` INT DEFAULT 0,
  `SubTotal` DOUBLE DEFAULT 0,
  `DescTotal` DOUBLE DEFAULT 0,
  `Exento` DOUBLE DEFAULT 0,
  `Gravado` DOUBLE DEFAULT 0,
  `ImpVenta` DOUBLE DEFAULT 0,
  `Total` DOUBLE DEFAULT 0,
  `CodigoReferencia` VARCHAR(255) DEFAULT '',
  `ClaveReferencia` VARCHAR(255) DEFAULT '',
  `CodigoMoneda` VARCHAR(255) DEFAULT '',
  `CodigoPago` VARCHAR(255) DEFAULT '',
  `Plazo` VARCHAR(255) DEFAULT '',
  `ImpServ` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmCorreosDocumentos, frmEstimado, frmFactura.5, frmImprimirDocumentoEstimado
CREATE TABLE `estimadodetalle` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdProducto` VARCHAR(255) DEFAULT '',
  `IdEstimado` INT DEFAULT 0,
  `Cantidad` DOUBLE DEFAULT 0,
  `Precio` DOUBLE DEFAULT 0,
  `Impuesto` DOUBLE DEFAULT 0,
  `Descuento` DOUBLE DEFAULT 0,
  `MontoDescuento` DOUBLE DEFAULT 0,
  `TotalLinea` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmRegistroClientes
CREATE TABLE `exoneracion` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: ConsultasSQL, Invoice, frmAbonoFactura, frmCierreDeCaja, frmFactura.5, frmGestionTactil.5 and 10 more
CREATE TABLE `factura` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdCliente` INT DEFAULT 0,
  `MedioPago` VARCHAR(255) DEFAULT '',
  `Fecha` DATETIME NULL,
  `Condicion` VARCHAR(255) DEFAULT '',
  `Estado` VARCHAR(255) DEFAULT '',
  `SubTotal` DOUBLE DEFAULT 0,
  `DescTotal` DOUBLE DEFAULT 0,
  `Exento` DOUBLE DEFAULT 0,
  `Gravado` DOUBLE DEFAULT 0,
  `ImpVenta` DOUBLE DEFAULT 0,
  `Total` DOUBLE DEFAULT 0,
  `CodigoReferencia` VARCHAR(255) DEFAULT '',
  `ClaveReferencia` VARCHAR(255) DEFAULT '',
  `CodigoMoneda` VARCHAR(255) DEFAULT '',
  `CodigoPago` VARCHAR(255) DEFAULT '',
  `Plazo` VARCHAR(255) DEFAULT '',
  `ActividadEmisor` VARCHAR(255) DEFAULT '',
  `ActividadReceptor` VARCHAR(255) DEFAULT '',
  `Hora` VARCHAR(20) DEFAULT '',
  `IdCaja` INT DEFAULT 0,
  `IdCajero` INT DEFAULT 0,
  `ImpServ` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: Invoice, frmFactura.5, frmGestionTactil.5, frmImprimirDocumentoVenta, frmReporteVentasXiva, frmRestaurante.6
CREATE TABLE `facturadetalle` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdFactura` INT DEFAULT 0,
  `IdProducto` VARCHAR(255) DEFAULT '',
  `Cantidad` DOUBLE DEFAULT 0,
  `Precio` DOUBLE DEFAULT 0,
  `Impuesto` DOUBLE DEFAULT 0,
  `Descuento` DOUBLE DEFAULT 0,
  `MontoDescuento` DOUBLE DEFAULT 0,
  `TotalLinea` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: ConsultasSQL, EnviaCorreoElectronico, EnvioHacienda, Invoice, RevisorConsecutividad, frmCorreosVentas and 6 more
CREATE TABLE `facturaelectronica` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `ConsecutivoInterno` INT DEFAULT 0,
  `TipoDocumento` INT DEFAULT 0,
  `IdCliente` INT DEFAULT 0,
  `ConsecutivoHacienda` VARCHAR(255) DEFAULT '',
  `FechaRegistro` DATETIME NULL,
  `EnviadoHacienda` VARCHAR(255) DEFAULT '',
  `EstadoEnvio` VARCHAR(255) DEFAULT '',
  `FechaEnvio` DATETIME NULL,
  `ClaveHacienda` VARCHAR(255) DEFAULT '',
  `RespuestaHacienda` VARCHAR(255) DEFAULT '',
  `FechaRespuesta` DATETIME NULL,
  `EnvioCorreo` INT DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: ConsultasSQL, DatosAPI, FrmDescargaCorreos, Module1.Designer.cs, frmCorreosDocumentos, frmCorreosVentas
CREATE TABLE `hacienda` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `CorreoElectronicoRecepcion` VARCHAR(255) DEFAULT '',
  `ClaveCorreo` VARCHAR(255) DEFAULT '',
  `FolderSalida` VARCHAR(255) DEFAULT '',
  `CertificadoInstalado` VARCHAR(255) DEFAULT '',
  `CertificadoP12` TEXT NULL DEFAULT '',
  `Pin` VARCHAR(255) DEFAULT '',
  `Usuario` VARCHAR(255) DEFAULT '',
  `ClaveUsuario` VARCHAR(255) DEFAULT '',
  `UrlApiRecepcion` VARCHAR(255) DEFAULT '',
  `UrlAccesToken` VARCHAR(255) DEFAULT '',
  `ApiClienteId` VARCHAR(255) DEFAULT '',
  `Version` VARCHAR(255) DEFAULT '',
  `EnvioXml` TINYINT(1) DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmRegistroProductos
CREATE TABLE `impuestos` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Tarifa` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmImprimirDocumentoCompra
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
CREATE TABLE `ingreso` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdProveedor` INT DEFAULT 0,
  `MedioPago` VARCHAR(255) DEFAULT '',
  `Fecha` DATETIME NULL,
  `Hora` VARCHAR(20) DEFAULT '',
  `Condicion` VARCHAR(255) DEFAULT '',
  `Estado` VARCHAR(255) DEFAULT '',
  `IdCaja` INT DEFAULT 0,
  `IdCajero` INT DEFAULT 0,
  `SubTotal` DOUBLE DEFAULT 0,
  `DescTotal` DOUBLE DEFAULT 0,
  `Exento` DOUBLE DEFAULT 0,
  `Gravado` DOUBLE DEFAULT 0,
  `ImpVenta` DOUBLE DEFAULT 0,
  `Total` DOUBLE DEFAULT 0,
  `CodigoReferencia` VARCHAR(255) DEFAULT '',
  `ClaveReferencia` VARCHAR(255) DEFAULT '',
  `CodigoMoneda` VARCHAR(255) DEFAULT '',
  `CodigoPago` VARCHAR(255) DEFAULT '',
  `Plazo` VARCHAR(255) DEFAULT '',
  `Nota` TEXT NULL DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmImprimirDocumentoCompra
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
CREATE TABLE `ingresodetalle` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdProducto` VARCHAR(255) DEFAULT '',
  `Cantidad` DOUBLE DEFAULT 0,
  `Precio` DOUBLE DEFAULT 0,
  `Impuesto` DOUBLE DEFAULT 0,
  `Descuento` DOUBLE DEFAULT 0,
  `MontoDescuento` DOUBLE DEFAULT 0,
  `TotalLinea` DOUBLE DEFAULT 0,
  `IdIngreso` INT DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmRegistroClientes
CREATE TABLE `institucion` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: FrmReporteInventarioUtilidad, frmCompraXml, frmFactura.3, frmGestionTactil.4, frmRestaurante.4
CREATE TABLE `kardex` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdProducto` VARCHAR(255) DEFAULT '',
  `Cantidad` DOUBLE DEFAULT 0,
  `Costo` DOUBLE DEFAULT 0,
  `Venta` DOUBLE DEFAULT 0,
  `Doc` VARCHAR(255) DEFAULT '',
  `Fecha` DATETIME NULL,
  `IdTransaccion` INT DEFAULT 0,
  `IdFactura` INT DEFAULT 0,
  `Total` DOUBLE DEFAULT 0,
  `Nota` TEXT NULL DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmAbonoCompra, frmAbonoFactura, frmEstimado, frmFactura.2, frmGestionTactil.2, frmPagoFacturasCompra and 4 more
CREATE TABLE `mediospago` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmRestaurante.2, frmRestaurante.3, frmRestaurante.7, frmSaleccionarMesa
CREATE TABLE `mesas` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Estado` INT DEFAULT 0,
  `Nombre` VARCHAR(255) DEFAULT '',
  `IdZona` INT DEFAULT 0,
  `ImpServicio` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmSaleccionarMesero
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
CREATE TABLE `meseros` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: Invoice, frmCierreDeCaja, frmFactura.5, frmGestionTactil.5, frmImprimirDocumentoVenta, frmListaFacturaElectronica and 2 more
CREATE TABLE `notacredito` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdCliente` INT DEFAULT 0,
  `MedioPago` VARCHAR(255) DEFAULT '',
  `Fecha` DATETIME NULL,
  `Condicion` VARCHAR(255) DEFAULT '',
  `Estado` VARCHAR(255) DEFAULT '',
  `SubTotal` DOUBLE DEFAULT 0,
  `DescTotal` DOUBLE DEFAULT 0,
  `Exento` DOUBLE DEFAULT 0,
  `Gravado` DOUBLE DEFAULT 0,
  `ImpVenta` DOUBLE DEFAULT 0,
  `Total` DOUBLE DEFAULT 0,
  `CodigoReferencia` VARCHAR(255) DEFAULT '',
  `ClaveReferencia` VARCHAR(255) DEFAULT '',
  `CodigoMoneda` VARCHAR(255) DEFAULT '',
  `CodigoPago` VARCHAR(255) DEFAULT '',
  `Plazo` VARCHAR(255) DEFAULT '',
  `ActividadEmisor` VARCHAR(255) DEFAULT '',
  `ActividadReceptor` VARCHAR(255) DEFAULT '',
  `Hora` VARCHAR(20) DEFAULT '',
  `IdCaja` INT DEFAULT 0,
  `IdCajero` INT DEFAULT 0,
  `ImpServ` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: Invoice, frmFactura.5, frmGestionTactil.5, frmImprimirDocumentoVenta, frmRestaurante.6
CREATE TABLE `notacreditodetalle` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdNotaCredito` INT DEFAULT 0,
  `IdProducto` VARCHAR(255) DEFAULT '',
  `Cantidad` DOUBLE DEFAULT 0,
  `Precio` DOUBLE DEFAULT 0,
  `Impuesto` DOUBLE DEFAULT 0,
  `Descuento` DOUBLE DEFAULT 0,
  `MontoDescuento` DOUBLE DEFAULT 0,
  `TotalLinea` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmFactura.5, frmGestionTactil.5, frmImprimirDocumentoVenta, frmRestaurante.6
CREATE TABLE `notadebito` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdCliente` INT DEFAULT 0,
  `MedioPago` VARCHAR(255) DEFAULT '',
  `Fecha` DATETIME NULL,
  `Hora` VARCHAR(20) DEFAULT '',
  `Condicion` VARCHAR(255) DEFAULT '',
  `Estado` VARCHAR(255) DEFAULT '',
  `IdCaja` INT DEFAULT 0,
  `IdCajero` INT DEFAULT 0,
  `SubTotal` DOUBLE DEFAULT 0,
  `DescTotal` DOUBLE DEFAULT 0,
  `Exento` DOUBLE DEFAULT 0,
  `Gravado` DOUBLE DEFAULT 0,
  `ImpVenta` DOUBLE DEFAULT 0,
  `Total` DOUBLE DEFAULT 0,
  `CodigoReferencia` VARCHAR(255) DEFAULT '',
  `ClaveReferencia` VARCHAR(255) DEFAULT '',
  `CodigoMoneda` VARCHAR(255) DEFAULT '',
  `CodigoPago` VARCHAR(255) DEFAULT '',
  `Plazo` VARCHAR(255) DEFAULT '',
  `ImpServ` DOUBLE DEFAULT 0,
  `ActividadEmisor` VARCHAR(255) DEFAULT '',
  `ActividadReceptor` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmFactura.5, frmGestionTactil.5, frmImprimirDocumentoVenta, frmRestaurante.6
CREATE TABLE `notadebitodetalle` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdNotaDebito` INT DEFAULT 0,
  `IdProducto` VARCHAR(255) DEFAULT '',
  `Cantidad` DOUBLE DEFAULT 0,
  `Precio` DOUBLE DEFAULT 0,
  `Impuesto` DOUBLE DEFAULT 0,
  `Descuento` DOUBLE DEFAULT 0,
  `MontoDescuento` DOUBLE DEFAULT 0,
  `TotalLinea` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmPagoFacturasVenta
CREATE TABLE `pagocliente` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Fecha` DATETIME NULL,
  `IdCaja` INT DEFAULT 0,
  `IdCajero` INT DEFAULT 0,
  `IdCliente` INT DEFAULT 0,
  `Total` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmPagoFacturasCompra
CREATE TABLE `pagoproveedor` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Fecha` DATETIME NULL,
  `IdCaja` INT DEFAULT 0,
  `IdCajero` INT DEFAULT 0,
  `IdProveedor` INT DEFAULT 0,
  `Total` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmRegistroClientes, frmRegistroProveedores
CREATE TABLE `plazos` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Dias` VARCHAR(50) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: ConsultasSQL, FrmReporteInventarioUtilidad, Invoice, RevisorConsecutividad, frmBuscarXmlCompra, frmCompraXml and 30 more
CREATE TABLE `productos` (
  `Codigo` VARCHAR(50) NOT NULL,
  `Detalle` VARCHAR(255) DEFAULT '',
  `Cabys` VARCHAR(255) DEFAULT '',
  `Costo` DOUBLE DEFAULT 0,
  `Utilidad1` DOUBLE DEFAULT 0,
  `Utilidad2` DOUBLE DEFAULT 0,
  `Utilidad3` DOUBLE DEFAULT 0,
  `Tarifa` DOUBLE DEFAULT 0,
  `Precio1` DOUBLE DEFAULT 0,
  `Precio2` DOUBLE DEFAULT 0,
  `Precio3` DOUBLE DEFAULT 0,
  `Pvp` DOUBLE DEFAULT 0,
  `Existencia` DOUBLE DEFAULT 0,
  `Minimo` DOUBLE DEFAULT 0,
  `Maximo` DOUBLE DEFAULT 0,
  `Descuento` DOUBLE DEFAULT 0,
  `Factsinexistencia` INT DEFAULT 0,
  `Estado` INT DEFAULT 1,
  `UnidadMedida` VARCHAR(255) DEFAULT '',
  `CodigoTarifa` VARCHAR(255) DEFAULT '',
  `CodigoImpuesto` VARCHAR(255) DEFAULT '',
  `CodigoPs` VARCHAR(255) DEFAULT '',
  `IdProveedor` INT DEFAULT 0,
  `IdCategoria` INT DEFAULT 0,
  `Peso` DOUBLE DEFAULT 0,
  `Foto` TEXT NULL DEFAULT '',
  `RegistroMedicamento` VARCHAR(255) DEFAULT '',
  `FormaFarmaceutica` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Codigo`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: ConsultasSQL, frmBuscarXmlCompra, frmCompraXml, frmImprimirDocumentoCompra, frmListaCodigosXproveedor, frmListaComprasCredito and 11 more
CREATE TABLE `proveedores` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Cedula` VARCHAR(255) DEFAULT '',
  `NombreComercial` VARCHAR(255) DEFAULT '',
  `Representante` VARCHAR(255) DEFAULT '',
  `Telefono` VARCHAR(255) DEFAULT '',
  `CorreoElectronico` VARCHAR(255) DEFAULT '',
  `Direccion` TEXT NULL DEFAULT '',
  `TipoCedula` VARCHAR(255) DEFAULT '',
  `MedioPago` VARCHAR(255) DEFAULT '',
  `Condicion` VARCHAR(255) DEFAULT '',
  `Plazo` VARCHAR(255) DEFAULT '',
  `CreditoMaximo` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: ConsultaDeCompras
CREATE TABLE `respuestas` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Clave` VARCHAR(255) DEFAULT '',
  `EstadoEnvio` VARCHAR(255) DEFAULT '',
  `Consecutivo` VARCHAR(255) DEFAULT '',
  `FechaFactura` DATETIME NULL,
  `TipoDocumento` VARCHAR(255) DEFAULT '',
  `NombreEmisor` VARCHAR(255) DEFAULT '',
  `MontoImpuestos` DOUBLE DEFAULT 0,
  `MontoTotal` DOUBLE DEFAULT 0,
  `Mensaje` TEXT NULL DEFAULT '',
  `DetalleMensaje` TEXT NULL DEFAULT '',
  `FechaRespuesta` DATETIME NULL,
  `RespuestaHacienda` VARCHAR(255) DEFAULT '',
  `URLRespuesta` TEXT NULL DEFAULT '',
  `CedulaEmisor` VARCHAR(255) DEFAULT '',
  `CodigoMoneda` VARCHAR(255) DEFAULT '',
  `CodigoActividad` VARCHAR(255) DEFAULT '',
  `CondicionImpuesto` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmRegistroRutas
CREATE TABLE `rutas` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmImprimirDocumentoCompra
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
CREATE TABLE `salida` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdProveedor` INT DEFAULT 0,
  `MedioPago` VARCHAR(255) DEFAULT '',
  `Fecha` DATETIME NULL,
  `Hora` VARCHAR(20) DEFAULT '',
  `Condicion` VARCHAR(255) DEFAULT '',
  `Estado` VARCHAR(255) DEFAULT '',
  `IdCaja` INT DEFAULT 0,
  `IdCajero` INT DEFAULT 0,
  `SubTotal` DOUBLE DEFAULT 0,
  `DescTotal` DOUBLE DEFAULT 0,
  `Exento` DOUBLE DEFAULT 0,
  `Gravado` DOUBLE DEFAULT 0,
  `ImpVenta` DOUBLE DEFAULT 0,
  `Total` DOUBLE DEFAULT 0,
  `CodigoReferencia` VARCHAR(255) DEFAULT '',
  `ClaveReferencia` VARCHAR(255) DEFAULT '',
  `CodigoMoneda` VARCHAR(255) DEFAULT '',
  `CodigoPago` VARCHAR(255) DEFAULT '',
  `Plazo` VARCHAR(255) DEFAULT '',
  `Nota` TEXT NULL DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmImprimirDocumentoCompra
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
CREATE TABLE `salidadetalle` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdProducto` VARCHAR(255) DEFAULT '',
  `Cantidad` DOUBLE DEFAULT 0,
  `Precio` DOUBLE DEFAULT 0,
  `Impuesto` DOUBLE DEFAULT 0,
  `Descuento` DOUBLE DEFAULT 0,
  `MontoDescuento` DOUBLE DEFAULT 0,
  `TotalLinea` DOUBLE DEFAULT 0,
  `IdSalida` INT DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmRestaurante.3, frmRestaurante.7, frmSaleccionarMesa
CREATE TABLE `temp` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Estado` INT DEFAULT 0,
  `IdMesa` INT DEFAULT 0,
  `IdZona` INT DEFAULT 0,
  `IdMesero` INT DEFAULT 0,
  `Total` DOUBLE DEFAULT 0,
  `Fecha` DATETIME NULL,
  `Nota` TEXT NULL DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmRestaurante.7
CREATE TABLE `tempdetalle` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdTemp` INT DEFAULT 0,
  `IdProducto` VARCHAR(255) DEFAULT '',
  `Detalle` VARCHAR(255) DEFAULT '',
  `Cantidad` DOUBLE DEFAULT 0,
  `Precio` DOUBLE DEFAULT 0,
  `Impuesto` DOUBLE DEFAULT 0,
  `Descuento` DOUBLE DEFAULT 0,
  `MontoDescuento` DOUBLE DEFAULT 0,
  `TotalLinea` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmAperturaDeCaja, frmCierreDeCaja, frmLogin, frmRegistroTerminales, frmReporteVentasXcaja
CREATE TABLE `terminales` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  `NombreEquipo` VARCHAR(255) DEFAULT '',
  `Impresora` VARCHAR(255) DEFAULT '',
  `IdBodega` INT DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmEstimado, frmFactura.2, frmGestionTactil.2, frmRestaurante.2
CREATE TABLE `tipodocumentos` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmRegistroClientes, frmRegistroClientesNuevo, frmRegistroProveedores
CREATE TABLE `tipoidentificacion` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmRegistroClientes
CREATE TABLE `tipoprecio` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmRegistroUsuarios
CREATE TABLE `tipousuario` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: Invoice, frmCierreDeCaja, frmFactura.5, frmGestionTactil.5, frmImprimirDocumentoVenta, frmListaFacturaElectronica and 5 more
CREATE TABLE `tiquete` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdCliente` INT DEFAULT 0,
  `MedioPago` VARCHAR(255) DEFAULT '',
  `Fecha` DATETIME NULL,
  `Condicion` VARCHAR(255) DEFAULT '',
  `Estado` VARCHAR(255) DEFAULT '',
  `SubTotal` DOUBLE DEFAULT 0,
  `DescTotal` DOUBLE DEFAULT 0,
  `Exento` DOUBLE DEFAULT 0,
  `Gravado` DOUBLE DEFAULT 0,
  `ImpVenta` DOUBLE DEFAULT 0,
  `Total` DOUBLE DEFAULT 0,
  `CodigoReferencia` VARCHAR(255) DEFAULT '',
  `ClaveReferencia` VARCHAR(255) DEFAULT '',
  `CodigoMoneda` VARCHAR(255) DEFAULT '',
  `CodigoPago` VARCHAR(255) DEFAULT '',
  `Plazo` VARCHAR(255) DEFAULT '',
  `ActividadEmisor` VARCHAR(255) DEFAULT '',
  `ActividadReceptor` VARCHAR(255) DEFAULT '',
  `Hora` VARCHAR(20) DEFAULT '',
  `IdCaja` INT DEFAULT 0,
  `IdCajero` INT DEFAULT 0,
  `ImpServ` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: Invoice, frmFactura.5, frmGestionTactil.5, frmImprimirDocumentoVenta, frmReporteVentasXiva, frmRestaurante.6
CREATE TABLE `tiquetedetalle` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdTiquete` INT DEFAULT 0,
  `IdProducto` VARCHAR(255) DEFAULT '',
  `Cantidad` DOUBLE DEFAULT 0,
  `Precio` DOUBLE DEFAULT 0,
  `Impuesto` DOUBLE DEFAULT 0,
  `Descuento` DOUBLE DEFAULT 0,
  `MontoDescuento` DOUBLE DEFAULT 0,
  `TotalLinea` DOUBLE DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmRegistroProductos
CREATE TABLE `unidadmedida` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmLogin, frmLoginAdministracion, frmRegistroUsuarios
CREATE TABLE `usuarios` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  `Tipo` INT DEFAULT 0,
  `Clave` VARCHAR(255) DEFAULT '',
  `Parametros` TINYINT(1) DEFAULT 0,
  `Facturacion` TINYINT(1) DEFAULT 0,
  `Compras` TINYINT(1) DEFAULT 0,
  `Inventario` TINYINT(1) DEFAULT 0,
  `Clientes` TINYINT(1) DEFAULT 0,
  `Proveedores` TINYINT(1) DEFAULT 0,
  `Estimados` TINYINT(1) DEFAULT 0,
  `CuentasXcobrar` TINYINT(1) DEFAULT 0,
  `CuentasXpagar` TINYINT(1) DEFAULT 0,
  `ReportesCompras` TINYINT(1) DEFAULT 0,
  `ReportesInventario` TINYINT(1) DEFAULT 0,
  `ReportesVentas` TINYINT(1) DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read/written by: frmSaleccionarMesa
-- no program writes this table: its rows are entered with SQL (or come from a restored backup).
CREATE TABLE `zonas` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Nombre` VARCHAR(255) DEFAULT '',
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Seed rows: only rows the programs read by a fixed id or compare by name and cannot create themselves.
-- Empresa, Hacienda, configuracion and Encabezados hold one row each (Id=1); fill them in for the real business.
INSERT INTO `empresa` (`Id`, `NombreComercial`, `CodigoPais`, `Pais`, `CasaMatriz`, `Terminal`) VALUES (1, '', '506', 'Costa Rica', '001', '00001');
INSERT INTO `hacienda` (`Id`, `EnvioXml`) VALUES (1, 0);
INSERT INTO `configuracion` (`Id`, `HttpURL`, `ModoUso`, `ImpresoraCocina`, `Medida`) VALUES (1, '', 1, '', '80MM');
INSERT INTO `encabezados` (`Id`, `Medida`) VALUES (1, '80MM');
-- Currencies: Id 1 colones, Id 2 dollars (TipoCambio of Id 2 is refreshed by 007 at start-up).
INSERT INTO `codigomoneda` (`Id`, `Nombre`, `TipoCambio`) VALUES (1, 'CRC', 1), (2, 'USD', 1);
INSERT INTO `tipodocumentos` (`Id`, `Nombre`) VALUES
 (1, 'Factura electrónica'), (2, 'Nota de débito electrónica'), (3, 'Nota de crédito electrónica'), (4, 'Tiquete electrónico');
-- Payment methods: the names are the texts 001 Invoice.AsignarMedioPago and 007 frmCierreDeCaja compare (Id = Hacienda code).
INSERT INTO `mediospago` (`Id`, `Nombre`) VALUES
 (1, 'Efectivo'), (2, 'Tarjeta'), (3, 'Cheque'), (4, 'Transferencia – depósito bancario'),
 (5, 'Recaudado por terceros'), (6, 'SINPE MOVIL'), (7, 'Plataforma Digital');
-- Reference codes (Id = Hacienda code; the sale forms offer 1, 2, 4 and 7).
INSERT INTO `codigosreferencia` (`Id`, `Nombre`) VALUES
 (1, 'Anula documento de referencia'), (2, 'Corrige texto del documento de referencia'),
 (3, 'Corrige monto'), (4, 'Referencia a otro documento'), (5, 'Sustituye comprobante provisional por contingencia'),
 (6, 'Devolución de mercadería'), (7, 'Sustituye comprobante electrónico'), (8, 'Factura Endosada'),
 (9, 'Nota de crédito financiera'), (10, 'Nota de débito financiera'), (11, 'Proveedor no domiciliado'),
 (12, 'Crédito por exoneración posterior a la facturación'), (99, 'Otros');
INSERT INTO `condicionesventa` (`Id`, `Nombre`) VALUES (1, 'Contado'), (2, 'Crédito');
INSERT INTO `tipoidentificacion` (`Id`, `Nombre`) VALUES
 (1, 'Cédula Física'), (2, 'Cédula Jurídica'), (3, 'DIMEX'), (4, 'NITE'), (5, 'Extranjero No Domiciliado'), (6, 'No Contribuyente');
INSERT INTO `tipoprecio` (`Id`, `Nombre`) VALUES (1, 'Precio 1'), (2, 'Precio 2'), (3, 'Precio 3');
INSERT INTO `tipousuario` (`Id`, `Nombre`) VALUES (1, 'Administrador'), (2, 'Supervisor'), (3, 'Cajero');
-- Client 1 is the generic client the sale forms load on every new sale (tiquete only).
INSERT INTO `clientes` (`Id`, `NombreComercial`, `Representante`, `Cedula`, `TipoCedula`, `MedioPago`, `Condicion`, `Precio`, `Plazo`, `CreditoMaximo`, `Exoneracion`)
 VALUES (1, 'CLIENTE GENERICO', 'CLIENTE GENERICO', '', 'Cédula Física', 'Efectivo', 'Contado', 'Precio 1', '0', 0, 0);
-- User 1 is the administrator (007 frmRegistroUsuarios edits only its name and password; it cannot add users).
-- Log in with ADMIN / ADMIN and change the password at once.
INSERT INTO `usuarios` (`Id`, `Nombre`, `Tipo`, `Clave`, `Parametros`, `Facturacion`, `Compras`, `Inventario`, `Clientes`, `Proveedores`,
 `Estimados`, `CuentasXcobrar`, `CuentasXpagar`, `ReportesCompras`, `ReportesInventario`, `ReportesVentas`)
 VALUES (1, 'ADMIN', 1, 'ADMIN', 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1);
-- 007 has no form to add warehouses or cashiers: one of each, for the terminal register and the cashier choice.
INSERT INTO `bodegas` (`Id`, `Nombre`) VALUES (1, 'PRINCIPAL');
INSERT INTO `cajeros` (`Id`, `Nombre`, `Cedula`, `Telefono`) VALUES (1, 'CAJERO 1', '', '');
-- Catalogues the product, client and supplier forms load into combo boxes and select item 0 of (an empty table
-- makes them throw). Ids map to Hacienda codes in the code: impuestos.Tarifa to CodigoTarifa in
-- frmRegistroProductos.VerificarImpuestos; exoneracion Id 1-11 = "01"-"11", Id 12 = "99"; institucion Id 1-12 =
-- "01"-"12", Id 13 = "99" (frmRegistroClientes). "Unid" is the unit the sale forms refuse fractions for.
INSERT INTO `impuestos` (`Id`, `Tarifa`) VALUES (1, 13), (2, 0), (3, 0.5), (4, 1), (5, 2), (6, 4);
INSERT INTO `unidadmedida` (`Id`, `Nombre`) VALUES (1, 'Unid'), (2, 'Sp'), (3, 'kg'), (4, 'L'), (5, 'm');
INSERT INTO `plazos` (`Id`, `Dias`) VALUES (1, '0'), (2, '8'), (3, '15'), (4, '30'), (5, '60'), (6, '90');
INSERT INTO `exoneracion` (`Id`, `Nombre`) VALUES
 (1, 'Compras autorizadas por la Dirección General de Tributación'), (2, 'Ventas exentas a diplomáticos'),
 (3, 'Autorizado por Ley especial'), (4, 'Exenciones Dirección General de Hacienda Autorización Local Genérica'),
 (5, 'Exenciones Transitorio V (servicios de ingeniería, arquitectura, topografía obra civil)'),
 (6, 'Servicios turísticos inscritos ante el Instituto Costarricense de Turismo (ICT)'),
 (7, 'Transitorio XVII (Recolección, Clasificación, almacenamiento de Reciclaje y reutilizable)'),
 (8, 'Exoneración a Zona Franca'), (9, 'Exoneración de servicios complementarios para la exportación'),
 (10, 'Órgano de las corporaciones municipales'),
 (11, 'Exenciones Dirección General de Hacienda Autorización de Impuesto Local Concreta'), (12, 'Otros');
INSERT INTO `institucion` (`Id`, `Nombre`) VALUES
 (1, 'Ministerio de Hacienda'), (2, 'Ministerio de Relaciones Exteriores y Culto'), (3, 'Ministerio de Agricultura y Ganadería'),
 (4, 'Ministerio de Economía, Industria y Comercio'), (5, 'Cruz Roja Costarricense'), (6, 'Benemérito Cuerpo de Bomberos de Costa Rica'),
 (7, 'Asociación Obras del Espíritu Santo'), (8, 'Federación Cruzada Nacional de Protección al Anciano (FECRUNAPA)'),
 (9, 'Escuela de Agricultura de la Región Húmeda (EARTH)'), (10, 'Instituto Centroamericano de Administración de Empresas (INCAE)'),
 (11, 'Junta de Protección Social (JPS)'), (12, 'Autoridad Reguladora de los Servicios Públicos (ARESEP)'), (13, 'Otros');
