-- The program's shipped database zFile.skc: settings, texts, projects and record locks.
-- SQLite, opened through the Jet stand-in (stubs/Jet); galery.targets builds it with sqlite3.
-- On first start frmContainer moves it from galery\ to the data folder and copies it to xFile.skc.
-- Text columns compare without regard to case, as Jet's do.

CREATE TABLE tbl_Configuracion (
  codigo TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  appVer INT,
  dbVer INT,
  dbVerNet INT,
  BaseDatos TEXT COLLATE NOCASE,
  Idioma TEXT COLLATE NOCASE,
  sd_salto TEXT COLLATE NOCASE,
  APIPIM INT,
  Online_Update BIT,
  cabecera MEMO,
  pie MEMO,
  SMTPserver TEXT,
  SMTPcta TEXT,
  SMTPpass TEXT,
  MAILcc TEXT,
  RemiteCC TEXT,
  PROXY BIT,
  PROXYserver TEXT,
  PROXYport TEXT,
  PROXYuser TEXT,
  PROXYpass TEXT
);
INSERT INTO tbl_Configuracion VALUES ('0000000000', 1, 20150101, 20150101, '', 'EN', '', 0, 0, '', '', '', '', '', '', '', 0, '', '', '', '');

-- Texts: idioma (EN, ES), parte ("menu", "TEXTO" for messages, or a form's Name), obj (message
-- code or control name), texto ("[*]" marks a line break) and ttip (tooltip).
CREATE TABLE tbl_Idiomas (
  idioma TEXT COLLATE NOCASE NOT NULL,
  parte TEXT COLLATE NOCASE NOT NULL,
  obj TEXT COLLATE NOCASE NOT NULL,
  texto MEMO,
  ttip MEMO,
  PRIMARY KEY (idioma, parte, obj)
);

CREATE TABLE tbl_Proyectos (
  Id INT NOT NULL PRIMARY KEY,
  Fecha DATETIME,
  fecha_entrega DATETIME,
  estado SMALLINT,
  Proyecto TEXT COLLATE NOCASE,
  Observaciones MEMO,
  MachtCode TEXT,
  Nombre TEXT,
  Direccion TEXT,
  CPostal TEXT,
  Poblacion TEXT,
  Provincia TEXT,
  CPais TEXT,
  Pais TEXT,
  C_MachtCode TEXT,
  C_Nombre TEXT,
  C_Direccion TEXT,
  C_CP TEXT,
  C_Poblacion TEXT,
  C_Provincia TEXT,
  C_CPais TEXT,
  C_Pais TEXT,
  C_CPAP TEXT,
  C_AP TEXT,
  C_Telefono TEXT,
  C_Fax TEXT,
  C_Movil TEXT,
  C_Mail TEXT
);

CREATE TABLE tbl_Proyectos_Lineas (
  Id INT NOT NULL PRIMARY KEY,
  Id_Proyecto INT,
  Pos1 TEXT,
  Pos2 TEXT,
  Articulo TEXT,
  Descripcion MEMO,
  Unidades DOUBLE,
  Precio DOUBLE,
  Grupo TEXT,
  Observaciones MEMO,
  Xml MEMO,
  tecnico MEMO,
  tecnicoTexto MEMO,
  version TEXT,
  comercialTexto MEMO,
  relacionId INT
);

CREATE TABLE tbl_Proyectos_Documentos (
  Id INT NOT NULL PRIMARY KEY,
  Id_Proyecto INT,
  Nombre TEXT,
  NombreDesc TEXT,
  Descripcion MEMO,
  Tipo INT,
  Tamano INT,
  Ruta TEXT,
  Fecha DATETIME
);

-- Record locks: FILE and RECNO name the record, USUARIO is "user(address)".
CREATE TABLE tbl_Bloqueos (
  ID INT NOT NULL PRIMARY KEY,
  FILE TEXT COLLATE NOCASE,
  RECNO INT,
  USUARIO TEXT COLLATE NOCASE
);

CREATE TABLE tbl_Fuente_Ruido (
  fr_Id INT NOT NULL PRIMARY KEY
);

-- Messages and other texts looked up by code (parte TEXTO).
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '103', 'Delete this project?', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '104', 'Delete this line? Line: ', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '107', 'Close the list? Unsaved selections will be lost.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '109', 'This line has no technical data and cannot be recalculated.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '112', 'Project saved. Number: ', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '113', 'Project deleted. Number: ', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '114', 'Line saved. Number: ', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '115', 'Line deleted. Number: ', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '116', 'The project does not exist.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '117', 'The line does not exist.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '118', 'Document saved. Number: ', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '119', 'Document deleted. Number: ', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '120', 'Delete this document?', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '121', 'The document is being edited by another user.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '201', 'Projects', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '202', 'No project is open.[*]Open or create a project first.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '203', 'A project with this name already exists.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '5201', 'Value out of range:', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '5202', 'Select at least one execution.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '5203', 'Models found', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '5204', 'No model meets the requested conditions.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '5205', 'Calculating, please wait...', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '5206', 'Load the selected model?', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '5207', 'Sound power level', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '5209', 'Select at least one size.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '5210', 'Enter at least one selection value.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '5211', 'Save the selection in the current project', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '5241', 'Some regulators are below the minimum adjustment of the actuator ([X] %).', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '5251', 'The flow rate is outside the range of some models.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '5261', 'The volume is outside the recommended range.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '5271', 'The pressure is below the minimum of some models.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '6000', 'Add the selection to:', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '6001', 'Project', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '6002', 'List', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '60033', 'Risk of condensation: raise the water temperature.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '60035', 'Risk of condensation: a condensate tray is required.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '8801', 'The outlet velocity is high for some models.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '8804', 'Values given for the OL blade only.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '8805', 'The water temperature difference differs from the requested one.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '8806', 'The leaving air temperature is high.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '8807', 'The outlet velocity is high.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '8808', 'This frame is not available with this outlet; FZ is used.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '8809', 'The pressure drop is above 500 Pa.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '930', 'The line is being edited by another user.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '931', 'The network database cannot be found. The local database is used.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '932', 'The network database has another version. The local database is used.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '933', 'The network database cannot be opened. The local database is used.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', '992', 'BIM plenum', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'ABIERTO', 'open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'ALTITUD', 'Altitude', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'ASP', 'Suction', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'CALE', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'Calor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'CCONDUCTO', 'Ducted', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'CERRADO', 'closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'CLIBRE', 'Free', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'CODO', 'Elbow', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'COMPUERTA', 'Damper', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'DOCU', 'Documentation', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'EXP', 'Exhaust', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'Frio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'HORIZONTAL', 'horizontal', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'HR', 'Relative humidity', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'IMPULSION', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'ISOT', 'Isothermal', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'L', 'Length', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'LAMAS', 'Blades', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'LWA', 'LWA sound power level', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'LWAa', 'LWA suction side', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'LWAar', 'LWA suction side, radiated', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'LWAd', 'LWA discharge side', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'LWAr', 'LWA radiated', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'Lwpotencia', 'Sound power', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'Lwpresion', 'Sound pressure', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'msgBIMProblems', 'The BIM file could not be created.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'msgNETPipe', 'The BIM application cannot be reached.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'NUMERO', 'Number', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'RANURAS', 'Slots', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'Ratenua', 'Attenuation', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'RECTA', 'Straight', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'REFRI', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'RETORNO', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'Rfinal', 'Final level', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'Rflujo', 'Flow noise', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'Rinicial', 'Initial level', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'Rinter', 'Intermediate level', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'Rperdida', 'Loss', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'RponderadoA', 'A-weighted', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'rptEjecucion', 'Execution', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'rptFecha', 'Date', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'rptObservaciones', 'Remarks', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'rptPagina', 'Page', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'rptProFecha', 'Date', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'rptProPagina', 'Page', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'rptResultado', 'Result', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'Rradiado', 'Radiated noise', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'Rtexto', 'Description', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'SCOMPUERTA', 'Without damper', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tALA', 'Linear diffuser', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tAQS', 'Chilled ceiling units', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tBDN', 'Floor diffusers', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tBK', 'Dampers', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tCNV', 'Convectors', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tCNVA', 'Active convectors', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tCTT', 'Chilled beams', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tDISA', 'Swirl diffusers', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tDSA', 'Swirl diffusers', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tDSX', 'Swirl diffusers with adjustable blades', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tEB', 'Ceiling diffusers', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'TECHONO', 'Without ceiling effect', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'TECHOSI', 'With ceiling effect', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tHJK', 'Jet nozzles', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tLGIT', 'Grilles', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tLWD', 'Linear diffusers', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tMB', 'Mixing boxes', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tNBS', 'Induction units', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tPIANO', 'Variable air volume regulators', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tSPB', 'The selection has been saved in the list.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tUK', 'Transfer units', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tVR', 'Flow regulators', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'tWGA', 'Wall grilles', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'VDI2081', 'Room attenuation according to VDI 2081', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'TEXTO', 'VERTICAL', 'vertical', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '103', '¿Borrar este proyecto?', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '104', '¿Borrar esta línea? Línea: ', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '107', '¿Cerrar la lista? Las selecciones no guardadas se perderán.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '109', 'Esta línea no tiene datos técnicos y no se puede recalcular.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '112', 'Proyecto guardado. Número: ', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '113', 'Proyecto borrado. Número: ', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '114', 'Línea guardada. Número: ', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '115', 'Línea borrada. Número: ', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '116', 'El proyecto no existe.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '117', 'La línea no existe.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '118', 'Documento guardado. Número: ', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '119', 'Documento borrado. Número: ', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '120', '¿Borrar este documento?', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '121', 'El documento está siendo editado por otro usuario.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '201', 'Proyectos', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '202', 'No hay ningún proyecto abierto.[*]Abra o cree primero un proyecto.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '203', 'Ya existe un proyecto con este nombre.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '5201', 'Valor fuera de rango:', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '5202', 'Seleccione al menos una ejecución.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '5203', 'Modelos encontrados', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '5204', 'Ningún modelo cumple las condiciones solicitadas.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '5205', 'Calculando, espere por favor...', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '5206', '¿Cargar el modelo seleccionado?', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '5207', 'Nivel de potencia sonora', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '5209', 'Seleccione al menos un tamaño.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '5210', 'Introduzca al menos un valor de selección.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '5211', 'Guardar la selección en el proyecto actual', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '5241', 'Algunos reguladores quedan por debajo del ajuste mínimo del actuador ([X] %).', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '5251', 'El caudal está fuera del rango de algunos modelos.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '5261', 'El volumen está fuera del rango recomendado.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '5271', 'La presión está por debajo del mínimo de algunos modelos.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '6000', 'Añadir la selección a:', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '6001', 'Proyecto', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '6002', 'Lista', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '60033', 'Riesgo de condensación: suba la temperatura del agua.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '60035', 'Riesgo de condensación: se necesita una bandeja de condensados.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '8801', 'La velocidad de salida es alta en algunos modelos.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '8804', 'Valores dados solo para la lama OL.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '8805', 'La diferencia de temperatura del agua difiere de la solicitada.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '8806', 'La temperatura de salida del aire es alta.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '8807', 'La velocidad de salida es alta.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '8808', 'Este marco no está disponible con esta boca; se usa FZ.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '8809', 'La pérdida de carga supera 500 Pa.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '930', 'La línea está siendo editada por otro usuario.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '931', 'No se encuentra la base de datos de red. Se usa la base de datos local.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '932', 'La base de datos de red tiene otra versión. Se usa la base de datos local.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '933', 'No se puede abrir la base de datos de red. Se usa la base de datos local.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', '992', 'Plenum BIM', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'ABIERTO', 'abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'ALTITUD', 'Altitud', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'ASP', 'Aspiración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'CALE', 'Calefacción', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'Calor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'CCONDUCTO', 'Con conducto', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'CERRADO', 'cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'CLIBRE', 'Libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'CODO', 'Codo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'COMPUERTA', 'Compuerta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'DOCU', 'Documentación', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'EXP', 'Expulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'Frio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'HORIZONTAL', 'horizontal', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'HR', 'Humedad relativa', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'IMPULSION', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'ISOT', 'Isotermo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'L', 'Longitud', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'LAMAS', 'Lamas', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'LWA', 'LWA nivel de potencia sonora', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'LWAa', 'LWA lado aspiración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'LWAar', 'LWA lado aspiración, radiado', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'LWAd', 'LWA lado descarga', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'LWAr', 'LWA radiado', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'Lwpotencia', 'Potencia sonora', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'Lwpresion', 'Presión sonora', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'msgBIMProblems', 'No se ha podido crear el fichero BIM.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'msgNETPipe', 'No se puede conectar con la aplicación BIM.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'NUMERO', 'Número', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'RANURAS', 'Ranuras', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'Ratenua', 'Atenuación', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'RECTA', 'Recta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'REFRI', 'Refrigeración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'RETORNO', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'Rfinal', 'Nivel final', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'Rflujo', 'Ruido de flujo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'Rinicial', 'Nivel inicial', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'Rinter', 'Nivel intermedio', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'Rperdida', 'Pérdida', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'RponderadoA', 'Ponderado A', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'rptEjecucion', 'Ejecución', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'rptFecha', 'Fecha', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'rptObservaciones', 'Observaciones', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'rptPagina', 'Página', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'rptProFecha', 'Fecha', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'rptProPagina', 'Página', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'rptResultado', 'Resultado', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'Rradiado', 'Ruido radiado', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'Rtexto', 'Descripción', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'SCOMPUERTA', 'Sin compuerta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tALA', 'Difusor lineal', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tAQS', 'Unidades de techo frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tBDN', 'Difusores de suelo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tBK', 'Compuertas', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tCNV', 'Convectores', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tCNVA', 'Convectores activos', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tCTT', 'Vigas frías', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tDISA', 'Difusores rotacionales', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tDSA', 'Difusores rotacionales', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tDSX', 'Difusores rotacionales de lamas orientables', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tEB', 'Difusores de techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'TECHONO', 'Sin efecto techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'TECHOSI', 'Con efecto techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tHJK', 'Toberas', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tLGIT', 'Rejillas', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tLWD', 'Difusores lineales', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tMB', 'Cajas de mezcla', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tNBS', 'Unidades de inducción', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tPIANO', 'Reguladores de caudal variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tSPB', 'La selección se ha guardado en la lista.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tUK', 'Unidades de transferencia', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tVR', 'Reguladores de caudal', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'tWGA', 'Rejillas de pared', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'VDI2081', 'Atenuación de sala según VDI 2081', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'TEXTO', 'VERTICAL', 'vertical', NULL);

-- Texts that forms look up by literal name (parte = the form's Name).
INSERT INTO tbl_Idiomas VALUES ('EN', 'frm4DE', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frm4DE', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frm4DE', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frm4DE', 'btnMedia', 'Half open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frm4DE', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frm4DF', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frm4DF', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frm4DF', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frm4DF', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAL', 'btnCalor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAL', 'btnCvena', 'Coanda jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAL', 'btnFrio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAL', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAL', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAL', 'btnRvena', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAL', 'btnTecho', 'With ceiling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAL', 'btnVena', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAlmacenREJ', 'tFK', 'Fire dampers', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAlmacenREJ', 'tLFIL', 'Linear grilles', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAlmacenREJ', 'tLGIT', 'Grilles', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAlmacenREJ', 'tWGA', 'Wall grilles', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAlmacenX', 'tFK', 'Fire dampers', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAlmacenX', 'tLFIL', 'Linear grilles', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAlmacenX', 'tLGIT', 'Grilles', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAlmacenX', 'tWGA', 'Wall grilles', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAQS', 'CA01', 'Flow rate', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAQS', 'CA02', 'Temperature', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAQS', 'D01', 'Without plenums', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAQS', 'D02', 'Supply plenum', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAQS', 'D03', 'Supply and return plenums', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAQS', 'U01', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAQS', 'U02', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAQS', 'U03', 'Air and cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAQS', 'U04', 'Air and ventilation', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAQS', 'U05', 'Air only', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAUDIX', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmAUDIX', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBK', 'A01', 'Manual', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBK', 'A02', 'Motorised', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBK', 'E01', 'Flanged', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBK', 'E02', 'Spigot', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBSG', 'btnCalor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBSG', 'btnFrio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBSG', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBSG', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBSG', 'btnTecho', 'With ceiling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBSG', 'btnVena', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBSKRPR', 'A01', 'Manual', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBSKRPR', 'A02', 'Motorised', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBSKRPR', 'E01', 'Flanged', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBSKRPR', 'E02', 'Spigot', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBSKRPREU', 'A01', 'Manual', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBSKRPREU', 'A02', 'Motorised', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBSKRPREU', 'E01', 'Flanged', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmBSKRPREU', 'E02', 'Spigot', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCDD', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCDD', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCDD', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCDD', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCNV', 'CA01', 'Flow rate', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCNV', 'CA02', 'Temperature', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCNVA', 'CA01', 'Flow rate', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCNVA', 'CA02', 'Temperature', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCNVA', 'U01', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCNVA', 'U02', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCNVA', 'U03', 'Air and cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCOMBIDQJ', 'btnCombi', 'Combined', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCOMBIDQJ', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCOMBIDQJ', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCOMBIDSC', 'btnCalor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCOMBIDSC', 'btnFrio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCOMBIDSC', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCOMBIDSC', 'btnIsotermo', 'Isothermal', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCOMBIDSC', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCOMBIPIL', 'btnCombi', 'Combined', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCOMBIPIL', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCOMBIPIL', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'A01', 'Reclining (0.8 met)', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'A02', 'Seated, relaxed (1.0 met)', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'A03', 'Sedentary office work (1.2 met)', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'A04', 'Standing, relaxed (1.2 met)', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'A05', 'Standing, light activity (1.6 met)', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'A06', 'Standing, medium activity (2.0 met)', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'A07', 'Heavy activity (2.8 met)', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'HumRel', 'Relative humidity', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'PMV', 'PMV', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'PPD', 'PPD %', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'R01', 'Naked (0 clo)', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'R02', 'Shorts (0.1 clo)', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'R03', 'Light summer clothing (0.3 clo)', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'R04', 'Summer clothing (0.5 clo)', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'R05', 'Light work clothing (0.7 clo)', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'R06', 'Indoor winter clothing (1.0 clo)', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'R07', 'Business suit (1.5 clo)', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'T01', 'Warm ceiling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'T02', 'Cool ceiling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'T03', 'Warm wall', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'T04', 'Cool wall', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'TempAire', 'Air temperature', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmComfort', 'TN', 'Neutral', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCompuerta', 'A01', 'Manual', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCompuerta', 'A02', 'Motorised', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCompuerta', 'E01', 'Flanged', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCompuerta', 'E02', 'Spigot', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCTT', 'CA01', 'Flow rate', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCTT', 'CA02', 'Temperature', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCTT', 'U01', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCTT', 'U02', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCTT', 'U03', 'Air and cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCTT', 'U04', 'Air and ventilation', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCULTRASL', 'CA01', 'Flow rate', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCULTRASL', 'CA02', 'Temperature', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCULTRASL', 'U01', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCULTRASL', 'U02', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCULTRASL', 'U03', 'Air and cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCULTRASL', 'U04', 'Air and ventilation', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmCULTRASL', 'U05', 'Air only', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmD601', 'CA01', 'Flow rate', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmD601', 'CA02', 'Temperature', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmD601', 'U01', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmD601', 'U02', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmD601', 'U03', 'Air and cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmD601', 'U04', 'Air and ventilation', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmD601', 'U05', 'Air only', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDAV', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDAV', 'btnCalor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDAV', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDAV', 'btnFrio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDAV', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDAV', 'btnIsotermo', 'Isothermal', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDAV', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDBB', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDBB', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDBB', 'btnTecho', 'With ceiling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDBB', 'btnVena', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDisa', 'CA01', 'Flow rate', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDisa', 'CA02', 'Temperature', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDisa', 'lblAtenuacion', 'LpA with a room attenuation of 8 dB.|LpA with a room attenuation of 20 dB.', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDisa', 'pnVmax', 'Maximum velocity', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDisa', 'U01', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDisa', 'U02', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDisa', 'U03', 'Air and cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDO', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDO', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDO', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDO', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDQJ', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDQJ', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDQJ', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDQJ', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDQJ', 'btnTecho', 'With ceiling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDQJ', 'btnVena', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDQJF', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDQJF', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDQJF', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDQJF', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDQJF', 'btnVena', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDQJSL', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDQJSL', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDQJSL', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSA', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSA', 'btnCalor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSA', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSA', 'btnIsotermo', 'Isothermal', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSCCURV', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSCCURV', 'btnCalor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSCCURV', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSCCURV', 'btnFrio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSCCURV', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSCCURV', 'btnIsotermo', 'Isothermal', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSCCURV', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSCL', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSCL', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSCL', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSCL', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSCXL', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSCXL', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSCXL', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSCXL', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSX', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSX', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSX', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSX', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSXW', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSXW', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSXW', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmDSXW', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmFichaCNV', 'miTitulo', 'Convectors', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmFichaDifusorCompleta', 'legVmittel', 'Mean velocity', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmFichaDifusorCompleta', 'legXR', 'Throw', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmFichaDifusorCompleta', 'tDBB', 'Floor grilles', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmFichaDifusorCompleta', 'tDQJ', 'Square ceiling diffusers', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmFichaDifusorCompleta', 'tDSA', 'Swirl diffusers', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmFichaDifusorCompleta', 'tDSX', 'Swirl diffusers with adjustable blades', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmFichaDifusorCompleta', 'tPIL', 'Plenum boxes', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmFichaDifusorCompleta', 'tQLL', 'Linear slot diffusers', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmFichaDifusorCompleta', 'tSARSQ', 'Square swirl diffusers', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmFichaDifusorCompleta', 'tTVSV', 'Ventilation valves', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmFichaDifusorCompleta', 'tWDA', 'Long-throw nozzles', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmFichaFK', 'tFK', 'Fire dampers', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmHK', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmHK', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmHK', 'btnConducto', 'Ducted', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmHK', 'btnLibre', 'Free', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIBQ', 'btnCalor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIBQ', 'btnFrio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIBQ', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIBQ', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIBQ', 'btnTecho', 'With ceiling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIBQ', 'btnVena', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIBR', 'btnCalor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIBR', 'btnFrio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIBR', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIBR', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIBR', 'btnTecho', 'With ceiling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIBR', 'btnVena', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIDA', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIDA', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIKA', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIKA', 'btnApertura', 'Opening [tpc] %', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIKA', 'btnCalor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIKA', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIKA', 'btnCodo', 'Elbow', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIKA', 'btnFrio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIKA', 'btnIsotermo', 'Isothermal', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIKA', 'btnRecta', 'Straight', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIKA', 'btnTecho', 'With ceiling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmIKA', 'btnVena', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmJK', 'btnConducto', 'Ducted', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmJK', 'btnLibre', 'Free', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKG', 'btnCalor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKG', 'btnCvena', 'Coanda jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKG', 'btnFrio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKG', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKG', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKG', 'btnRvena', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKG', 'btnTecho', 'With ceiling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKG', 'btnVena', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKGRR', 'btnCalor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKGRR', 'btnFrio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKGRR', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKGRR', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKGRR', 'btnTecho', 'With ceiling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKGRR', 'btnVena', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKWBx', 'btnCalor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKWBx', 'btnFrio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKWBx', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKWBx', 'btnIsotermo', 'Isothermal', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmKWBx', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmLimites', 'legXR', 'Throw', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmLimitesNew', 'legXR', 'Throw', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmLWD', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmLWD', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmLWD', 'btnDivergente', 'Divergent', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmLWD', 'btnRecto', 'Straight', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmLWD', 'btnTecho', 'With ceiling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmLWD', 'btnVena', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmMAKS', 'AT', 'Attenuation', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmMINODSA', 'btnHorizontal', 'Horizontal', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmMINODSA', 'btnLateral', 'Lateral', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmMINODSX', 'btnPared', 'Wall', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmMINODSX', 'btnTecho', 'With ceiling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmMWSK', 'AT', 'Attenuation', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmNBS', 'CA01', 'Flow rate', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmNBS', 'CA02', 'Temperature', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmNBS', 'U01', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmNBS', 'U02', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmNBS', 'U03', 'Air and cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmNBS', 'U04', 'Air and ventilation', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmNBS', 'U05', 'Air only', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPA', 'btnCalor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPA', 'btnFrio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPA', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPA', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPA', 'btnTecho', 'With ceiling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPA', 'btnVena', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPIANO', 'btnConstante', 'Constant', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPIANO', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPIANO', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPIANO', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPIANONew', 'btnConstante', 'Constant', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPIANONew', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPIANONew', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPIANONew', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPIANONew', 'CA01', 'Flow rate', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPIANONew', 'CA02', 'Temperature', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPIL', 'btnAbierta', 'Open', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPIL', 'btnCerrada', 'Closed', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPIL', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPIL', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPUSH', 'btnH', 'Horizontal', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmPUSH', 'btnV', 'Vertical', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmQA', 'btnFrio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmQA', 'btnIsotermo', 'Isothermal', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmRSNM', 'AT', 'Attenuation', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmRSRRC', 'E01', 'Flanged', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmRSRRC', 'E02', 'Spigot', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVARS', 'btnConstante', 'Constant', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVARS', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVAS', 'btnConstante', 'Constant', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVAS', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVAS', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVAS', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVAS', 'CA01', 'Flow rate', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVAS', 'CA02', 'Temperature', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVLV', 'btnConstante', 'Constant', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVLV', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVPEX', 'btnConstante', 'Constant', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVPEX', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVQEX', 'btnConstante', 'Constant', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVQEX', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVRAPPS', 'btnConstante', 'Constant', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVRAPPS', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVRAPPS', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVRAPPS', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVRAPPSSSS', 'btnConstante', 'Constant', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVRAPPSSSS', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVRAPPSSSS', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVRAPPSSSS', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVRAQnew', 'btnConstante', 'Constant', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVRAQnew', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVRAR', 'btnConstante', 'Constant', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVRAR', 'btnImpulsion', 'Supply', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVRAR', 'btnRetorno', 'Return', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVRAR', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVREX', 'btnConstante', 'Constant', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmVREX', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmWDA', 'btnCalor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmWDA', 'btnFrio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmWDA', 'btnIsotermo', 'Isothermal', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmWGA', 'btnCalor', 'Heating', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmWGA', 'btnFrio', 'Cooling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmWGA', 'btnTecho', 'With ceiling', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmWGA', 'btnVena', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmWGA', 'btnVenaC', 'Coanda jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('EN', 'frmWGA', 'btnVenaR', 'Free jet', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frm4DE', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frm4DE', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frm4DE', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frm4DE', 'btnMedia', 'Media', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frm4DE', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frm4DF', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frm4DF', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frm4DF', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frm4DF', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAL', 'btnCalor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAL', 'btnCvena', 'Vena Coanda', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAL', 'btnFrio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAL', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAL', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAL', 'btnRvena', 'Vena libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAL', 'btnTecho', 'Con techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAL', 'btnVena', 'Vena libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAlmacenREJ', 'tFK', 'Compuertas cortafuegos', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAlmacenREJ', 'tLFIL', 'Rejillas lineales', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAlmacenREJ', 'tLGIT', 'Rejillas', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAlmacenREJ', 'tWGA', 'Rejillas de pared', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAlmacenX', 'tFK', 'Compuertas cortafuegos', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAlmacenX', 'tLFIL', 'Rejillas lineales', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAlmacenX', 'tLGIT', 'Rejillas', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAlmacenX', 'tWGA', 'Rejillas de pared', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAQS', 'CA01', 'Caudal', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAQS', 'CA02', 'Temperatura', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAQS', 'D01', 'Sin plenums', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAQS', 'D02', 'Plenum de impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAQS', 'D03', 'Plenums de impulsión y retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAQS', 'U01', 'Refrigeración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAQS', 'U02', 'Calefacción', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAQS', 'U03', 'Aire y refrigeración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAQS', 'U04', 'Aire y ventilación', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAQS', 'U05', 'Solo aire', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAUDIX', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmAUDIX', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBK', 'A01', 'Manual', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBK', 'A02', 'Motorizada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBK', 'E01', 'Con brida', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBK', 'E02', 'Con manguito', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBSG', 'btnCalor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBSG', 'btnFrio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBSG', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBSG', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBSG', 'btnTecho', 'Con techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBSG', 'btnVena', 'Vena libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBSKRPR', 'A01', 'Manual', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBSKRPR', 'A02', 'Motorizada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBSKRPR', 'E01', 'Con brida', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBSKRPR', 'E02', 'Con manguito', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBSKRPREU', 'A01', 'Manual', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBSKRPREU', 'A02', 'Motorizada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBSKRPREU', 'E01', 'Con brida', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmBSKRPREU', 'E02', 'Con manguito', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCDD', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCDD', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCDD', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCDD', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCNV', 'CA01', 'Caudal', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCNV', 'CA02', 'Temperatura', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCNVA', 'CA01', 'Caudal', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCNVA', 'CA02', 'Temperatura', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCNVA', 'U01', 'Refrigeración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCNVA', 'U02', 'Calefacción', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCNVA', 'U03', 'Aire y refrigeración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCOMBIDQJ', 'btnCombi', 'Combinado', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCOMBIDQJ', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCOMBIDQJ', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCOMBIDSC', 'btnCalor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCOMBIDSC', 'btnFrio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCOMBIDSC', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCOMBIDSC', 'btnIsotermo', 'Isotermo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCOMBIDSC', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCOMBIPIL', 'btnCombi', 'Combinado', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCOMBIPIL', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCOMBIPIL', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'A01', 'Reclinado (0,8 met)', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'A02', 'Sentado, relajado (1,0 met)', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'A03', 'Trabajo sedentario de oficina (1,2 met)', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'A04', 'De pie, relajado (1,2 met)', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'A05', 'De pie, actividad ligera (1,6 met)', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'A06', 'De pie, actividad media (2,0 met)', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'A07', 'Actividad intensa (2,8 met)', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'HumRel', 'Humedad relativa', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'PMV', 'PMV', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'PPD', 'PPD %', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'R01', 'Desnudo (0 clo)', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'R02', 'Pantalón corto (0,1 clo)', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'R03', 'Ropa ligera de verano (0,3 clo)', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'R04', 'Ropa de verano (0,5 clo)', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'R05', 'Ropa ligera de trabajo (0,7 clo)', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'R06', 'Ropa de invierno de interior (1,0 clo)', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'R07', 'Traje de calle (1,5 clo)', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'T01', 'Techo caliente', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'T02', 'Techo frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'T03', 'Pared caliente', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'T04', 'Pared fría', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'TempAire', 'Temperatura del aire', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmComfort', 'TN', 'Neutro', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCompuerta', 'A01', 'Manual', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCompuerta', 'A02', 'Motorizada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCompuerta', 'E01', 'Con brida', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCompuerta', 'E02', 'Con manguito', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCTT', 'CA01', 'Caudal', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCTT', 'CA02', 'Temperatura', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCTT', 'U01', 'Refrigeración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCTT', 'U02', 'Calefacción', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCTT', 'U03', 'Aire y refrigeración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCTT', 'U04', 'Aire y ventilación', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCULTRASL', 'CA01', 'Caudal', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCULTRASL', 'CA02', 'Temperatura', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCULTRASL', 'U01', 'Refrigeración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCULTRASL', 'U02', 'Calefacción', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCULTRASL', 'U03', 'Aire y refrigeración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCULTRASL', 'U04', 'Aire y ventilación', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmCULTRASL', 'U05', 'Solo aire', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmD601', 'CA01', 'Caudal', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmD601', 'CA02', 'Temperatura', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmD601', 'U01', 'Refrigeración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmD601', 'U02', 'Calefacción', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmD601', 'U03', 'Aire y refrigeración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmD601', 'U04', 'Aire y ventilación', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmD601', 'U05', 'Solo aire', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDAV', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDAV', 'btnCalor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDAV', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDAV', 'btnFrio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDAV', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDAV', 'btnIsotermo', 'Isotermo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDAV', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDBB', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDBB', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDBB', 'btnTecho', 'Con techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDBB', 'btnVena', 'Vena libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDisa', 'CA01', 'Caudal', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDisa', 'CA02', 'Temperatura', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDisa', 'lblAtenuacion', 'LpA con una atenuación de sala de 8 dB.|LpA con una atenuación de sala de 20 dB.', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDisa', 'pnVmax', 'Velocidad máxima', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDisa', 'U01', 'Refrigeración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDisa', 'U02', 'Calefacción', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDisa', 'U03', 'Aire y refrigeración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDO', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDO', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDO', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDO', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDQJ', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDQJ', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDQJ', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDQJ', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDQJ', 'btnTecho', 'Con techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDQJ', 'btnVena', 'Vena libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDQJF', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDQJF', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDQJF', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDQJF', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDQJF', 'btnVena', 'Vena libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDQJSL', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDQJSL', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDQJSL', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSA', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSA', 'btnCalor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSA', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSA', 'btnIsotermo', 'Isotermo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSCCURV', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSCCURV', 'btnCalor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSCCURV', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSCCURV', 'btnFrio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSCCURV', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSCCURV', 'btnIsotermo', 'Isotermo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSCCURV', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSCL', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSCL', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSCL', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSCL', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSCXL', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSCXL', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSCXL', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSCXL', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSX', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSX', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSX', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSX', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSXW', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSXW', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSXW', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmDSXW', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmFichaCNV', 'miTitulo', 'Convectores', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmFichaDifusorCompleta', 'legVmittel', 'Velocidad media', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmFichaDifusorCompleta', 'legXR', 'Alcance', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmFichaDifusorCompleta', 'tDBB', 'Rejillas de suelo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmFichaDifusorCompleta', 'tDQJ', 'Difusores cuadrados de techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmFichaDifusorCompleta', 'tDSA', 'Difusores rotacionales', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmFichaDifusorCompleta', 'tDSX', 'Difusores rotacionales de lamas orientables', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmFichaDifusorCompleta', 'tPIL', 'Plenums', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmFichaDifusorCompleta', 'tQLL', 'Difusores lineales de ranura', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmFichaDifusorCompleta', 'tSARSQ', 'Difusores rotacionales cuadrados', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmFichaDifusorCompleta', 'tTVSV', 'Válvulas de ventilación', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmFichaDifusorCompleta', 'tWDA', 'Toberas de largo alcance', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmFichaFK', 'tFK', 'Compuertas cortafuegos', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmHK', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmHK', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmHK', 'btnConducto', 'Con conducto', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmHK', 'btnLibre', 'Libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIBQ', 'btnCalor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIBQ', 'btnFrio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIBQ', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIBQ', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIBQ', 'btnTecho', 'Con techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIBQ', 'btnVena', 'Vena libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIBR', 'btnCalor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIBR', 'btnFrio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIBR', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIBR', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIBR', 'btnTecho', 'Con techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIBR', 'btnVena', 'Vena libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIDA', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIDA', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIKA', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIKA', 'btnApertura', 'Apertura [tpc] %', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIKA', 'btnCalor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIKA', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIKA', 'btnCodo', 'Codo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIKA', 'btnFrio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIKA', 'btnIsotermo', 'Isotermo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIKA', 'btnRecta', 'Recta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIKA', 'btnTecho', 'Con techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmIKA', 'btnVena', 'Vena libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmJK', 'btnConducto', 'Con conducto', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmJK', 'btnLibre', 'Libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKG', 'btnCalor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKG', 'btnCvena', 'Vena Coanda', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKG', 'btnFrio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKG', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKG', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKG', 'btnRvena', 'Vena libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKG', 'btnTecho', 'Con techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKG', 'btnVena', 'Vena libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKGRR', 'btnCalor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKGRR', 'btnFrio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKGRR', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKGRR', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKGRR', 'btnTecho', 'Con techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKGRR', 'btnVena', 'Vena libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKWBx', 'btnCalor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKWBx', 'btnFrio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKWBx', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKWBx', 'btnIsotermo', 'Isotermo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmKWBx', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmLimites', 'legXR', 'Alcance', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmLimitesNew', 'legXR', 'Alcance', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmLWD', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmLWD', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmLWD', 'btnDivergente', 'Divergente', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmLWD', 'btnRecto', 'Recto', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmLWD', 'btnTecho', 'Con techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmLWD', 'btnVena', 'Vena libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmMAKS', 'AT', 'Atenuación', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmMINODSA', 'btnHorizontal', 'Horizontal', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmMINODSA', 'btnLateral', 'Lateral', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmMINODSX', 'btnPared', 'Pared', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmMINODSX', 'btnTecho', 'Con techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmMWSK', 'AT', 'Atenuación', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmNBS', 'CA01', 'Caudal', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmNBS', 'CA02', 'Temperatura', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmNBS', 'U01', 'Refrigeración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmNBS', 'U02', 'Calefacción', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmNBS', 'U03', 'Aire y refrigeración', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmNBS', 'U04', 'Aire y ventilación', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmNBS', 'U05', 'Solo aire', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPA', 'btnCalor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPA', 'btnFrio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPA', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPA', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPA', 'btnTecho', 'Con techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPA', 'btnVena', 'Vena libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPIANO', 'btnConstante', 'Constante', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPIANO', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPIANO', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPIANO', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPIANONew', 'btnConstante', 'Constante', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPIANONew', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPIANONew', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPIANONew', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPIANONew', 'CA01', 'Caudal', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPIANONew', 'CA02', 'Temperatura', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPIL', 'btnAbierta', 'Abierta', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPIL', 'btnCerrada', 'Cerrada', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPIL', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPIL', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPUSH', 'btnH', 'Horizontal', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmPUSH', 'btnV', 'Vertical', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmQA', 'btnFrio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmQA', 'btnIsotermo', 'Isotermo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmRSNM', 'AT', 'Atenuación', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmRSRRC', 'E01', 'Con brida', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmRSRRC', 'E02', 'Con manguito', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVARS', 'btnConstante', 'Constante', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVARS', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVAS', 'btnConstante', 'Constante', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVAS', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVAS', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVAS', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVAS', 'CA01', 'Caudal', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVAS', 'CA02', 'Temperatura', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVLV', 'btnConstante', 'Constante', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVLV', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVPEX', 'btnConstante', 'Constante', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVPEX', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVQEX', 'btnConstante', 'Constante', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVQEX', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVRAPPS', 'btnConstante', 'Constante', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVRAPPS', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVRAPPS', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVRAPPS', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVRAPPSSSS', 'btnConstante', 'Constante', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVRAPPSSSS', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVRAPPSSSS', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVRAPPSSSS', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVRAQnew', 'btnConstante', 'Constante', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVRAQnew', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVRAR', 'btnConstante', 'Constante', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVRAR', 'btnImpulsion', 'Impulsión', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVRAR', 'btnRetorno', 'Retorno', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVRAR', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVREX', 'btnConstante', 'Constante', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmVREX', 'btnVariable', 'Variable', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmWDA', 'btnCalor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmWDA', 'btnFrio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmWDA', 'btnIsotermo', 'Isotermo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmWGA', 'btnCalor', 'Calor', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmWGA', 'btnFrio', 'Frío', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmWGA', 'btnTecho', 'Con techo', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmWGA', 'btnVena', 'Vena libre', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmWGA', 'btnVenaC', 'Vena Coanda', NULL);
INSERT INTO tbl_Idiomas VALUES ('ES', 'frmWGA', 'btnVenaR', 'Vena libre', NULL);
