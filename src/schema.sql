-- IxraTec schema (MariaDB/MySQL). Text columns take no NULL: the readers convert them to String.
CREATE TABLE IF NOT EXISTS remito (
  id INT AUTO_INCREMENT PRIMARY KEY,
  numero INT NOT NULL DEFAULT 0,
  tipo VARCHAR(20) NOT NULL DEFAULT '',
  fecha DATE NOT NULL,
  sres VARCHAR(255) NOT NULL DEFAULT '',
  folio VARCHAR(255) NOT NULL DEFAULT '',
  domicilio VARCHAR(255) NOT NULL DEFAULT '',
  destino VARCHAR(255) NOT NULL DEFAULT '',
  bultos VARCHAR(255) NOT NULL DEFAULT '',
  unidades VARCHAR(255) NOT NULL DEFAULT '',
  descripcion TEXT NOT NULL DEFAULT '',
  dua VARCHAR(255) NOT NULL DEFAULT '',
  valor VARCHAR(255) NOT NULL DEFAULT '',
  cont VARCHAR(255) NOT NULL DEFAULT '',
  referencia VARCHAR(255) NOT NULL DEFAULT '',
  psto VARCHAR(255) NOT NULL DEFAULT '',
  hora_entrada VARCHAR(255) NOT NULL DEFAULT '',
  hora_salida VARCHAR(255) NOT NULL DEFAULT '',
  personal_carga VARCHAR(255) NOT NULL DEFAULT '',
  personal_piso VARCHAR(255) NOT NULL DEFAULT '',
  trasbordo VARCHAR(255) NOT NULL DEFAULT '',
  uso_elevador VARCHAR(255) NOT NULL DEFAULT '',
  tiempo_carga VARCHAR(255) NOT NULL DEFAULT '',
  horas_trabajadas VARCHAR(255) NOT NULL DEFAULT '',
  personal VARCHAR(255) NOT NULL DEFAULT '',
  tareas_realizadas TEXT NOT NULL DEFAULT '',
  materiales TEXT NOT NULL DEFAULT '',
  detalle TEXT NOT NULL DEFAULT '',
  transporte VARCHAR(255) NOT NULL DEFAULT '',
  matricula VARCHAR(255) NOT NULL DEFAULT '',
  remolque VARCHAR(255) NOT NULL DEFAULT '',
  nombre VARCHAR(255) NOT NULL DEFAULT '',
  habilitacion VARCHAR(255) NOT NULL DEFAULT '',
  hora_habilitacion VARCHAR(255) NOT NULL DEFAULT '',
  factura VARCHAR(255) NOT NULL DEFAULT '',
  empresa VARCHAR(255) NOT NULL DEFAULT '',
  estado VARCHAR(255) NOT NULL DEFAULT '',
  estado_facturacion VARCHAR(255) NOT NULL DEFAULT '',
  sector VARCHAR(255) NOT NULL DEFAULT '',
  pap_ing VARCHAR(255) NOT NULL DEFAULT '',
  pap_frac_ing VARCHAR(255) NOT NULL DEFAULT '',
  pap_x_erro VARCHAR(255) NOT NULL DEFAULT '',
  proveedor VARCHAR(255) NOT NULL DEFAULT '',
  stock VARCHAR(255) NOT NULL DEFAULT '',
  cbm VARCHAR(255) NOT NULL DEFAULT '',
  tonelada VARCHAR(255) NOT NULL DEFAULT '',
  mes VARCHAR(255) NOT NULL DEFAULT '',
  kilos VARCHAR(255) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS costos_adicionales (
  id INT AUTO_INCREMENT PRIMARY KEY,
  codigo VARCHAR(20) NOT NULL DEFAULT '',
  descripcion VARCHAR(255) NOT NULL DEFAULT '',
  costo DOUBLE NOT NULL DEFAULT 0,
  ordinal INT NOT NULL DEFAULT 0
);

-- costo_remito.id_remito holds the note's number, as the queries join it.
CREATE TABLE IF NOT EXISTS costo_remito (
  id INT AUTO_INCREMENT PRIMARY KEY,
  id_remito INT NOT NULL,
  id_costo INT NOT NULL,
  monto_personalizado VARCHAR(50) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS cliente (
  id INT AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(255) NOT NULL DEFAULT '',
  direccion VARCHAR(255) NOT NULL DEFAULT '',
  telefono VARCHAR(255) NOT NULL DEFAULT '',
  mail VARCHAR(255) NOT NULL DEFAULT '',
  mail_recibo VARCHAR(255) NOT NULL DEFAULT '',
  mensaje TEXT NOT NULL DEFAULT '',
  km VARCHAR(50) NOT NULL DEFAULT '',
  dir_doc VARCHAR(255) NOT NULL DEFAULT '',
  ciudad VARCHAR(255) NOT NULL DEFAULT '',
  cod_alma VARCHAR(20) NOT NULL DEFAULT '',
  alma_cotizado VARCHAR(50) NOT NULL DEFAULT '',
  seguro_cotizado VARCHAR(50) NOT NULL DEFAULT '',
  importe_canon VARCHAR(50) NOT NULL DEFAULT '',
  almacenamiento TINYINT(1) NOT NULL DEFAULT 0,
  canon TINYINT(1) NOT NULL DEFAULT 0
);

-- A row dated on or before today ends the program at start; it ships empty.
CREATE TABLE IF NOT EXISTS expiracion (
  fecha_expiracion DATE NOT NULL
);

-- The canon cost that frmIngresoMasivoCanon asks for by code.
INSERT INTO costos_adicionales (codigo, descripcion, costo, ordinal) VALUES ('625', 'CANON', 0, 1);
