-- One table per entity of modEntities, with exactly the columns its class maps.
SET FOREIGN_KEY_CHECKS=0;
CREATE TABLE IF NOT EXISTS `clspago` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `convenio` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `entidad_id` INT NULL,
  `empresa_id` INT NULL,
  `nombre` VARCHAR(255) NULL,
  `tipo_comprobante` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `banco` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `nombre` VARCHAR(255) NULL,
  `orden` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `banco_conciliacion` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `libro_diario_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `banco_sucursal` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `banco_id` INT NULL,
  `nombre` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `banco_sucursal_cuenta` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `banco_sucursal_id` INT NULL,
  `cuenta_id` INT NULL,
  `empresa_id` INT NULL,
  `tipo` VARCHAR(255) NULL,
  `nro_cuenta` VARCHAR(255) NULL,
  `baja` TINYINT(1) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `billete` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `denominacion` DECIMAL(15,2) NULL,
  `nro_serie` VARCHAR(255) NULL,
  `moneda_id` INT NULL,
  `sucursal_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `caja` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `nombre` VARCHAR(255) NULL,
  `sucursal_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `caja_operacion` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `caja_id` INT NULL,
  `fecha_apertura` DATETIME NULL,
  `fecha_cierre` DATETIME NULL,
  `usuario_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `caracteristica` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `nombre` VARCHAR(255) NULL,
  `tipo` VARCHAR(255) NULL,
  `activo` TINYINT(1) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `centro_costo` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `entidad_id` INT NULL,
  `nombre` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `cfg_configuracion` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `formulario` TEXT NULL,
  `propiedad` VARCHAR(255) NULL,
  `valor` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `cheque` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `banco` VARCHAR(255) NULL,
  `banco_sucursal_cuenta_id` INT NULL,
  `e_cheq` TINYINT(1) NULL,
  `fecha_emision` DATETIME NULL,
  `importe` DECIMAL(15,2) NULL,
  `nro_cheque` VARCHAR(255) NULL,
  `pago_id` INT NULL,
  `paguese_a` VARCHAR(255) NULL,
  `pertenece` VARCHAR(255) NULL,
  `titular_cuenta` VARCHAR(255) NULL,
  `vencimiento` DATETIME NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `cheque_movimiento` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `cheque_id` INT NULL,
  `fechahora` DATETIME NULL,
  `libro_diario_id` INT NULL,
  `movimiento_estado_id` INT NULL,
  `pago_id` INT NULL,
  `sucursal_id` INT NULL,
  `tarjeta_liquidacion_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `cliente` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `cupo` DECIMAL(15,2) NULL,
  `entidad_id` INT NULL,
  `nombre` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `cliente_cliente_cat` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `cliente_id` INT NULL,
  `cliente_cat_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `cuenta` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `descripcion` TEXT NULL,
  `ingreso` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `cuenta_digital` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `descripcion` TEXT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `empresa` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `razonsocial` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `factura` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `cliente_id` INT NULL,
  `conciliado` TINYINT(1) NULL,
  `fecha` DATETIME NULL,
  `nro_factura` VARCHAR(255) NULL,
  `tipo_comprobante` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `factura_linea` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `factura_id` INT NULL,
  `rubro` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `forma_pago` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `aplicable` VARCHAR(255) NULL,
  `cuenta_id` INT NULL,
  `moneda_id` INT NULL,
  `nombre` VARCHAR(255) NULL,
  `operacion_conciliada` VARCHAR(255) NULL,
  `orden` INT NULL,
  `tipo` VARCHAR(255) NULL,
  `adicional` TEXT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `forma_pago_combinacion` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `planes_financiacion_id` INT NULL,
  `tarjeta_promocion_id` INT NULL,
  `entidad_id` INT NULL,
  `forma_pago_id` INT NULL,
  `rubro` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `forma_pago_sucursal` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `forma_pago_id` INT NULL,
  `sucursal_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `gasto_tipo` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `centro_costo_id` INT NULL,
  `cuenta_id` INT NULL,
  `descripcion` TEXT NULL,
  `pertenece` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `gift_card` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `codigo` VARCHAR(255) NULL,
  `saldo` DECIMAL(15,2) NULL,
  `vencimiento` DATETIME NULL,
  `anulada` TINYINT(1) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `impuesto` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `cuenta_id` INT NULL,
  `grupo` VARCHAR(255) NULL,
  `tipo` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `ingreso_tipo` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `centro_costo_id` INT NULL,
  `cuenta_id` INT NULL,
  `descripcion` TEXT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `libro_diario` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `comprobante` VARCHAR(255) NULL,
  `conciliado` TINYINT(1) NULL,
  `cuenta_id` INT NULL,
  `cuota` INT NULL,
  `cuotas` INT NULL,
  `debe` DECIMAL(15,2) NULL,
  `entidad_id` INT NULL,
  `haber` DECIMAL(15,2) NULL,
  `moneda_id` INT NULL,
  `proceso_id` INT NULL,
  `sucursal_id` INT NULL,
  `vencimiento` DATETIME NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `localidad` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `nombre` VARCHAR(255) NULL,
  `provincia_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `log` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `accion` VARCHAR(255) NULL,
  `tabla_nombre` VARCHAR(255) NULL,
  `registro_id` INT NULL,
  `descripcion` TEXT NULL,
  `adicional` TEXT NULL,
  `fechahora` DATETIME NULL,
  `usuario_id` INT NULL,
  `sucursal_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `lote` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `fecha_apertura` DATETIME NULL,
  `fecha_cierre` DATETIME NULL,
  `nro_lote` INT NULL,
  `posnet_id` INT NULL,
  `usuario_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `moneda` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `nombre` VARCHAR(255) NULL,
  `simbolo` VARCHAR(255) NULL,
  `cotizacion` DECIMAL(12,4) NULL,
  `moneda_base_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `movimiento_comprobante` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `fechahora` DATETIME NULL,
  `movimiento_estado_id` INT NULL,
  `pago_tarjeta_id` INT NULL,
  `proceso_id` INT NULL,
  `sucursal_id` INT NULL,
  `usuario_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `movimiento_estado` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `tipo` VARCHAR(255) NULL,
  `estado` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `pago` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `deposito` TINYINT(1) NULL,
  `factura_id` INT NULL,
  `forma_pago_id` INT NULL,
  `importe` DECIMAL(15,2) NULL,
  `proceso_id` INT NULL,
  `recargo` DECIMAL(15,2) NULL,
  `recibo_id` INT NULL,
  `tarjeta_liquidacion_id` INT NULL,
  `vuelto` TINYINT(1) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `pago_ctacte` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `comprobante` VARCHAR(255) NULL,
  `cuotas` INT NULL,
  `pago_id` INT NULL,
  `plan_financiacion_id` INT NULL,
  `vencimiento` DATETIME NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `pago_cuenta` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `banco_sucursal_cuenta_id` INT NULL,
  `fechahora` DATETIME NULL,
  `nro_referencia` VARCHAR(255) NULL,
  `orden_pago_id` INT NULL,
  `pago_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `pago_digital` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `cuenta_digital_id` INT NULL,
  `nro_cupon` VARCHAR(255) NULL,
  `pago_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `pago_gift_card` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `gift_card_id` INT NULL,
  `pago_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `pago_prov` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `forma_pago_id` INT NULL,
  `importe` DECIMAL(15,2) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `pago_retencion` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `fecha` DATETIME NULL,
  `importe_neto` DECIMAL(15,2) NULL,
  `importe_retenido` DECIMAL(15,2) NULL,
  `nro_retencion` VARCHAR(255) NULL,
  `pago_id` INT NULL,
  `retencion_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `pago_tarjeta` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `conciliado` TINYINT(1) NULL,
  `controlado` DATETIME NULL,
  `cuotas` INT NULL,
  `cupon` INT NULL,
  `fecha` DATETIME NULL,
  `lote` INT NULL,
  `lote_id` INT NULL,
  `pago_id` INT NULL,
  `porcentaje_banco` DECIMAL(12,4) NULL,
  `porcentaje_comercio` DECIMAL(12,4) NULL,
  `porcentaje_tarjeta` DECIMAL(12,4) NULL,
  `tarjeta_banco_id` INT NULL,
  `tarjeta_cobro_id` INT NULL,
  `tarjeta_promocion_id` INT NULL,
  `tope_cliente` DECIMAL(15,2) NULL,
  `vencimiento` DATETIME NULL,
  `adicional` TEXT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `pago_vale` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `convenio_id` INT NULL,
  `cuotas` INT NULL,
  `entidad_id` INT NULL,
  `pago_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `pago_vale_linea` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `pago_vale_id` INT NULL,
  `cuota` INT NULL,
  `importe` DECIMAL(15,2) NULL,
  `nro_comprobante` VARCHAR(255) NULL,
  `vencimiento` DATETIME NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `pais` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `nombre` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `parametro` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `nombre` VARCHAR(255) NULL,
  `valor` VARCHAR(255) NULL,
  `descripcion` TEXT NULL,
  `acceso` INT NULL,
  `modulo` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `planes_financiacion` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `cuenta_interes_id` INT NULL,
  `cuota` INT NULL,
  `dias_vencimiento` INT NULL,
  `empresa_id` INT NULL,
  `forma_pago_id` INT NULL,
  `interes` DECIMAL(12,4) NULL,
  `adicional` TEXT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `posnet` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `baja` TINYINT(1) NULL,
  `descripcion` TEXT NULL,
  `localidad_id` INT NULL,
  `nro_posnet` INT NULL,
  `sucursal_id` INT NULL,
  `tarjeta_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `proceso` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `comprobante` VARCHAR(255) NULL,
  `observacion` TEXT NULL,
  `fechahora` DATETIME NULL,
  `proceso_cat_id` INT NULL,
  `sucursal_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `proceso_cat` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `descripcion` TEXT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `proveedor` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `razon_social` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `provincia` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `nombre` VARCHAR(255) NULL,
  `pais_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `recibo` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `nro_recibo` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `retencion` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `nombre` VARCHAR(255) NULL,
  `tipo` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `servicio` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `aplicable` VARCHAR(255) NULL,
  `cuenta_id` INT NULL,
  `descripcion` TEXT NULL,
  `tipo` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `sucursal` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `empresa_id` INT NULL,
  `entidad_id` INT NULL,
  `localidad_id` INT NULL,
  `nombre` VARCHAR(255) NULL,
  `pic_icon` LONGBLOB NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `activo` TINYINT(1) NULL,
  `cuenta_id` INT NULL,
  `cuit` VARCHAR(255) NULL,
  `nombre` VARCHAR(255) NULL,
  `padre_id` INT NULL,
  `tipo` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_banco` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `baja` DATETIME NULL,
  `banco_id` INT NULL,
  `tarjeta_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_banco_promocion` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `tarjeta_banco_id` INT NULL,
  `tarjeta_promocion_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_cobro` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `activo` TINYINT(1) NULL,
  `cuota` INT NULL,
  `desde` DATETIME NULL,
  `dia_cierre` INT NULL,
  `dia_cobro` INT NULL,
  `hasta` DATETIME NULL,
  `localidad_id` INT NULL,
  `pago_dias` INT NULL,
  `plan` VARCHAR(255) NULL,
  `recargo` DECIMAL(15,2) NULL,
  `servicio_id` INT NULL,
  `tarjeta_id` INT NULL,
  `tipo` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_comercio` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `banco_sucursal_cuenta_id` INT NULL,
  `nro_comercio` VARCHAR(255) NULL,
  `tarjeta_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_comercio_posnet` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `posnet_id` INT NULL,
  `tarjeta_comercio_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_cuenta` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `desde` DATETIME NULL,
  `formula` TEXT NULL,
  `hasta` DATETIME NULL,
  `localidad_id` INT NULL,
  `orden` INT NULL,
  `tarjeta_cobro_id` INT NULL,
  `tarjeta_id` INT NULL,
  `tarjeta_percepcion_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_cupon_gastos` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `formula` TEXT NULL,
  `importe` DECIMAL(15,2) NULL,
  `pago_tarjeta_id` INT NULL,
  `tarjeta_percepcion_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_liquidacion` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `fecha` DATETIME NULL,
  `fechapago` DATETIME NULL,
  `nro_establecimiento` VARCHAR(255) NULL,
  `nro_liquidacion` VARCHAR(255) NULL,
  `proceso_id` INT NULL,
  `tarjeta_comercio_id` INT NULL,
  `tarjeta_id` INT NULL,
  `tipo_pago` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_liquidacion_acreditacion` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `importe` DECIMAL(15,2) NULL,
  `ingreso_tipo_id` INT NULL,
  `tarjeta_liquidacion_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_liquidacion_gastos` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `formula` TEXT NULL,
  `importe` DECIMAL(15,2) NULL,
  `tarjeta_liquidacion_id` INT NULL,
  `tarjeta_percepcion_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_liquidacion_gastos_extra` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `gasto_tipo_id` INT NULL,
  `importe` DECIMAL(15,2) NULL,
  `impuesto_id` INT NULL,
  `tarjeta_liquidacion_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_liquidacion_linea` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `conciliado` TINYINT(1) NULL,
  `cuotas` INT NULL,
  `cupon` INT NULL,
  `fecha` DATETIME NULL,
  `lote` INT NULL,
  `lote_id` INT NULL,
  `pago_id` INT NULL,
  `pago_tarjeta_id` INT NULL,
  `tarjeta_cobro_id` INT NULL,
  `tarjeta_liquidacion_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_percepcion` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `centro_costo_id` INT NULL,
  `cuenta_id` INT NULL,
  `descripcion` TEXT NULL,
  `fx_name` VARCHAR(255) NULL,
  `tipo` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_plastico` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `banco_sucursal_cuenta_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_promocion` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `adicionales` TEXT NULL,
  `desde` DATETIME NULL,
  `detalle` TEXT NULL,
  `dias` VARCHAR(255) NULL,
  `hasta` DATETIME NULL,
  `nombre` VARCHAR(255) NULL,
  `porcentaje_banco` DECIMAL(12,4) NULL,
  `porcentaje_comercio` DECIMAL(12,4) NULL,
  `porcentaje_tarjeta` DECIMAL(12,4) NULL,
  `tope_cliente` DECIMAL(15,2) NULL,
  `tope_comercio` DECIMAL(15,2) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_promocion_comercio` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `tarjeta_comercio_id` INT NULL,
  `tarjeta_promocion_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_promocion_percepcion` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `tarjeta_percepcion_id` INT NULL,
  `tarjeta_promocion_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_promocion_plan` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `predeterminada` TINYINT(1) NULL,
  `sin_percepcion` TINYINT(1) NULL,
  `tarjeta_cobro_id` INT NULL,
  `tarjeta_promocion_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tarjeta_restriccion` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `condicion` VARCHAR(255) NULL,
  `logico` VARCHAR(255) NULL,
  `nombre` VARCHAR(255) NULL,
  `tarjeta_cuenta_id` INT NULL,
  `tarjeta_restriccion_padre_id` INT NULL,
  `valor` DECIMAL(15,2) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `transferencia` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `proceso_id` INT NULL,
  `proceso_recibido_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `transferencia_linea` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `pago_tarjeta_id` INT NULL,
  `cuenta_id` INT NULL,
  `transferencia_id` INT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `usuario` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `entidad_id` INT NULL,
  `apellido` VARCHAR(255) NULL,
  `nombre` VARCHAR(255) NULL,
  `clave` VARCHAR(255) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `usuario_autorizado` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `usuario_id` INT NULL,
  `permiso` VARCHAR(255) NULL,
  `descripcion` TEXT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
SET FOREIGN_KEY_CHECKS=1;
