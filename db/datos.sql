-- Reference data that no screen of this module creates. Cards, plans, formulas, terminals,
-- batches and coupons are made through the screens. INSERT IGNORE keeps it safe to run twice.
INSERT IGNORE INTO empresa (id, razonsocial) VALUES (1, 'EMPRESA DEMO S.A.');
INSERT IGNORE INTO pais (id, nombre) VALUES (1, 'ARGENTINA'), (2, 'URUGUAY');
INSERT IGNORE INTO provincia (id, nombre, pais_id) VALUES (1, 'BUENOS AIRES', 1), (2, 'CORDOBA', 1), (3, 'MONTEVIDEO', 2);
INSERT IGNORE INTO localidad (id, nombre, provincia_id) VALUES (1, 'LA PLATA', 1), (2, 'MAR DEL PLATA', 1), (3, 'CORDOBA', 2), (4, 'VILLA MARIA', 2), (5, 'MONTEVIDEO', 3);
INSERT IGNORE INTO sucursal (id, empresa_id, entidad_id, localidad_id, nombre) VALUES (1, 1, 1, 1, 'CASA CENTRAL'), (2, 1, 2, 3, 'SUCURSAL CORDOBA');
INSERT IGNORE INTO usuario (id, entidad_id, apellido, nombre, clave) VALUES (1, 1, 'ADMIN', 'USUARIO', 'admin'), (2, 2, 'CAJERO', 'USUARIO', 'cajero');
INSERT IGNORE INTO caja (id, nombre, sucursal_id) VALUES (1, 'CAJA 1', 1);
-- The open cash-box session is the day's (DlgCupones asks for one opened today).
INSERT INTO caja_operacion (id, caja_id, fecha_apertura, fecha_cierre, usuario_id) VALUES (1, 1, CURDATE() + INTERVAL 8 HOUR, NULL, 1)
  ON DUPLICATE KEY UPDATE fecha_apertura = IF(fecha_cierre IS NULL, CURDATE() + INTERVAL 8 HOUR, fecha_apertura);
INSERT IGNORE INTO moneda (id, nombre, simbolo, cotizacion, moneda_base_id) VALUES (1, 'PESO', '$', 1, 0), (2, 'DOLAR', 'U$S', 1000, 0);
INSERT IGNORE INTO billete (id, denominacion, nro_serie, moneda_id, sucursal_id) VALUES
  (1, 100, 'A0001', 1, 1), (2, 100, 'A0002', 1, 1), (3, 200, 'B0001', 1, 1), (4, 500, 'C0001', 1, 1), (5, 1000, 'D0001', 1, 1), (6, 100, 'U0001', 2, 1);
INSERT IGNORE INTO cuenta (id, descripcion, ingreso) VALUES
  (1, 'CAJA', 0), (2, 'BANCO NACION CTA CTE', 0), (3, 'TARJETAS A COBRAR', 0), (4, 'COMISIONES TARJETAS', 0),
  (5, 'IVA CREDITO FISCAL', 0), (6, 'PERCEPCIONES IIBB', 0), (7, 'DESCUENTOS PROMOCION TARJETA', 0), (8, 'INTERESES GANADOS', 1),
  (9, 'DEUDORES POR VENTAS', 0), (10, 'OTROS INGRESOS', 1), (11, 'RETENCIONES SUFRIDAS', 0), (12, 'VALES A COBRAR', 0),
  (13, 'GIFT CARDS', 0), (14, 'CUENTAS DIGITALES', 0), (15, 'VALORES A DEPOSITAR', 0), (51110023, 'TARJETAS EN CARTERA', 0);
INSERT IGNORE INTO centro_costo (id, entidad_id, nombre) VALUES (1, 30, 'ADMINISTRACION'), (2, 31, 'VENTAS');
INSERT IGNORE INTO gasto_tipo (id, centro_costo_id, cuenta_id, descripcion, pertenece) VALUES (1, 30, 4, 'GASTOS BANCARIOS', 'GASTOS TARJETA'), (2, 30, 4, 'SELLADOS', 'GASTOS TARJETA');
INSERT IGNORE INTO ingreso_tipo (id, centro_costo_id, cuenta_id, descripcion) VALUES (1, 30, 10, 'AJUSTE A FAVOR'), (2, 30, 8, 'INTERESES');
INSERT IGNORE INTO impuesto (id, cuenta_id, grupo, tipo) VALUES (1, 5, 'IVA', 'CREDITO'), (2, 6, 'IIBB', 'CREDITO');
INSERT IGNORE INTO servicio (id, aplicable, cuenta_id, descripcion, tipo) VALUES (1, 'CLIENTE', 8, 'FINANCIACION TARJETA', 'INTERES TARJETA'), (2, 'cliente', 10, 'RECARGO', 'RECARGO');
INSERT IGNORE INTO banco (id, nombre, orden) VALUES (1, 'BANCO NACION', 1), (2, 'BANCO PROVINCIA', 2), (3, 'BANCO GALICIA', 3);
INSERT IGNORE INTO banco_sucursal (id, banco_id, nombre) VALUES (1, 1, 'LA PLATA CENTRO'), (2, 2, 'LA PLATA'), (3, 3, 'CORDOBA');
INSERT IGNORE INTO banco_sucursal_cuenta (id, banco_sucursal_id, cuenta_id, empresa_id, tipo, nro_cuenta, baja) VALUES
  (1, 1, 2, 1, 'CUENTA CORRIENTE', '0001-123456/7', NULL), (2, 2, 2, 1, 'CAJA DE AHORRO', '0002-765432/1', NULL), (3, 3, 3, 1, 'CUENTA TARJETA', '0003-111111/1', NULL);
INSERT IGNORE INTO forma_pago (id, aplicable, cuenta_id, moneda_id, nombre, operacion_conciliada, orden, tipo, adicional) VALUES
  (1, 'cliente', 1, 1, 'EFECTIVO', 'AMBOS', 1, 'EFECTIVO', 'vuelto=1'),
  (2, 'cliente', 3, 1, 'TARJETA', 'AMBOS', 2, 'TARJETA', ''),
  (3, 'cliente,proveedor', 1, 1, 'EFECTIVO BILLETES', 'AMBOS', 3, 'EFECTIVO', 'vuelto=1'),
  (4, 'cliente', 15, 1, 'CHEQUE', 'AMBOS', 4, 'CHEQUE TERCERO', 'comprobante=LIQUIDACION TARJETA'),
  (5, 'cliente', 2, 1, 'TRANSFERENCIA', 'AMBOS', 5, 'TRANSFERENCIA', 'comprobante=LIQUIDACION TARJETA'),
  (6, 'cliente', 9, 1, 'CUENTA CORRIENTE', 'AMBOS', 6, 'CTA CTE', ''),
  (7, 'cliente', 11, 1, 'RETENCION', 'AMBOS', 7, 'RETENCION', ''),
  (8, 'cliente', 12, 1, 'VALE', 'AMBOS', 8, 'VALE', ''),
  (9, 'cliente', 13, 1, 'GIFT CARD', 'AMBOS', 9, 'GIFT CARD', ''),
  (10, 'cliente', 14, 1, 'CUENTA DIGITAL', 'AMBOS', 10, 'CUENTA DIGITAL', ''),
  (11, 'cliente', 1, 2, 'EFECTIVO DOLARES', 'AMBOS', 11, 'EFECTIVO', 'vuelto=1');
INSERT IGNORE INTO forma_pago_sucursal (id, forma_pago_id, sucursal_id) VALUES
  (1, 1, 1), (2, 2, 1), (3, 3, 1), (4, 4, 1), (5, 5, 1), (6, 6, 1), (7, 7, 1), (8, 8, 1), (9, 9, 1), (10, 10, 1), (11, 11, 1),
  (12, 1, 2), (13, 2, 2), (14, 4, 2), (15, 5, 2);
INSERT IGNORE INTO retencion (id, nombre, tipo) VALUES (1, 'RETENCION GANANCIAS', 'SUFRIDA'), (2, 'RETENCION IIBB', 'SUFRIDA');
INSERT IGNORE INTO convenio (id, empresa_id, entidad_id, nombre, tipo_comprobante) VALUES (1, 1, 10, 'MUTUAL EMPLEADOS', 'VALE');
INSERT IGNORE INTO cuenta_digital (id, descripcion) VALUES (1, 'MERCADO PAGO'), (2, 'MODO');
INSERT IGNORE INTO proveedor (id, razon_social) VALUES (1, 'PROVEEDOR DEMO S.R.L.');
INSERT IGNORE INTO cliente (id, cupo, entidad_id, nombre) VALUES (1, 0, 20, 'CONSUMIDOR FINAL');
INSERT IGNORE INTO proceso_cat (id, descripcion) VALUES (19, 'CUPON TARJETA'), (20, 'LIQUIDACION TARJETA'), (21, 'ASIENTO DE AJUSTE');
INSERT IGNORE INTO movimiento_estado (id, tipo, estado) VALUES (1, 'INGRESO', 'INGRESO'), (2, 'EGRESO', 'EGRESO'), (3, 'INGRESO', 'ANULADO');
INSERT IGNORE INTO cfg_configuracion (id, formulario, propiedad, valor) VALUES (1, '', 'CUPON_EN_CARTERA', '1'), (2, '', 'ID_CLIENTE_CONSUMIDOR_FINAL', '1');
INSERT IGNORE INTO parametro (id, nombre, valor, descripcion, acceso, modulo) VALUES
  (1, 'CUENTA PROMOCION TARJETA', '7', 'Cuenta contable del descuento de promocion de tarjetas', 1, 'TARJETAS'),
  (2, 'CONTROL DE CUPONES POR SUCURSAL', '0', 'Indica se el control de cupones se realiza en cada sucursal o en administracion se controla todo', 0, ''),
  (3, 'TARJETA_LIQUIDACION_EFECTIVO', 'NO', 'Especifica si en las liquidaciones de tarjeta puede recibir efectivo.', 0, ''),
  (40, 'USA GIFT CARD', '1', '1 = se pueden cobrar ventas con gift card', 0, '');
INSERT IGNORE INTO usuario_autorizado (id, usuario_id, permiso, descripcion) VALUES
  (1, 1, 'MODIFICAR_CUPON', 'Modificar un cupon de tarjeta'),
  (2, 1, 'MODIFICAR LIQUIDACION', 'Modificar una liquidacion de tarjeta'),
  (3, 1, 'ELIMINAR_LIQUIDACION', 'Eliminar una liquidacion de tarjeta'),
  (4, 1, 'REPORTE ASIENTO CONTABLE', 'Ver el asiento contable'),
  (5, 1, 'SELECCIONAR CTA CTE EN PREFACTURA-FACTURA', 'Seleccionar cuenta corriente'),
  (6, 1, 'VENCIMIENTO CTA CTE SUPERIOR AL TOPE', 'Vencimiento de cuenta corriente sobre el tope'),
  (7, 1, 'BONIFICAR_FACTURA_100%', 'Bonificar una factura al 100%');
