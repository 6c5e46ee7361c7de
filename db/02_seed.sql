-- Minimal seed: what sign-in and the screens' lists need. No items, LPNs or stock.
-- Keys are given explicitly; each sequence is then moved past them (end of file).

INSERT INTO TMT_CITIES (CIT_ID, CIT_CODE, CIT_NAME, CIT_DEP_ID, CIT_STATE, CIT_CREATED_BY, CIT_ZIP_CODE)
VALUES (1, 'C01', 'Ciudad Central', 1, 'A', 'SYSTEM', '00001');

INSERT INTO TMT_PLANTS (PLT_ID, PLT_CODE, PLT_NAME, PLT_CONTACT, PLT_CITY_ID, PLT_ADDRESS, PLT_STATE, PLT_CREATED_BY)
VALUES (1, 'P01', 'Planta Central', 'Jefe de planta', 1, 'Calle 1', 'A', 'SYSTEM');

INSERT INTO TMT_DEPOTS (DPT_ID, DPT_CODE, DPT_NAME, DPT_PLANT_ID, DPT_STATE, DPT_CREATED_BY)
VALUES (1, 'B01', 'Bodega Principal', 1, 'A', 'SYSTEM');

INSERT INTO TMT_OWNERS (OWN_ID, OWN_UID, OWN_NAME, OWN_STATE, OWN_CITY_ID, OWN_CODE, OWN_CREATED_BY)
VALUES (1, 'OWN01', 'PROPIETARIO PRINCIPAL', 'A', 1, 'O01', 'SYSTEM');

INSERT INTO TMT_OWNER_DEPOTS (ODP_ID, ODP_OWNER_ID, ODP_DEPOT_ID, ODP_CREATED_BY, ODP_REPLENISH_TASKS)
VALUES (1, 1, 1, 'SYSTEM', 'Y');

-- The sign-in form pre-fills developer / dev++.
INSERT INTO TSC_USERS (USR_ID, USR_NAME, USR_PASSWORD, USR_DESCRIPTION, USR_CREATED_BY, USR_DELETED, USR_LOCKED)
VALUES (1, 'developer', 'dev++', 'Desarrollador', 'SYSTEM', 'N', 'N');

-- The user's group holds the right to process LPN settings (QueryLpnSettingsForm's "ConfirmarAjuste").
INSERT INTO TSC_RESOURCES (RSC_ID, RSC_NAME, RSC_DESCRIPTION, RSC_CREATED_BY) VALUES (1, 'ConfirmarAjuste', 'Procesar ajustes de LPN', 'SYSTEM');
INSERT INTO TSC_GROUP_MEMBERS (GRM_ID, GRM_GROUP_ID, GRM_MEMBER_ID, GRM_CREATED_BY) VALUES (1, 1, 1, 'SYSTEM');
INSERT INTO TSC_GROUP_RESOURCES (GRR_ID, GRR_GROUP_ID, GRR_RESOURCE_ID, GRR_CREATED_BY) VALUES (1, 1, 1, 'SYSTEM');

-- Label printer of the plant, the user's default.
INSERT INTO TMT_PRINTERS (PRT_ID, PRT_NAME, PRT_DESCRIPTION, PRT_PORT, PRT_PLANT_ID, PRT_CREATED_BY, PRT_PROCESS_CODE)
VALUES (1, 'ETIQUETAS01', 'Impresora de etiquetas', 'LPT1', 1, 'SYSTEM', 'LBL');
INSERT INTO TMT_PRINTER_USERS (PRM_ID, PRM_PRINTER_ID, PRM_USER_ID, PRM_DEFAULT, PRM_CREATED_BY)
VALUES (1, 1, 1, 'Y', 'SYSTEM');

-- Task states (TST_CODE is what TSK_STATE, CYCT_STATE ... hold).
INSERT INTO TMT_TASK_STATES (TST_CODE, TST_NAME, TST_DESCRIPTION, TST_CREATED_BY) VALUES
('PE', 'Pendiente',   'Creada, sin habilitar',        'SYSTEM'),
('AC', 'Activa',      'Habilitada, sin empezar',      'SYSTEM'),
('WP', 'En proceso',  'En ejecucion',                 'SYSTEM'),
('PA', 'Pausada',     'Detenida por el usuario',      'SYSTEM'),
('CO', 'Completada',  'Terminada',                    'SYSTEM'),
('CA', 'Cancelada',   'Anulada',                      'SYSTEM');

-- Task types (the codes of Util.TaskTypes).
INSERT INTO TMT_TASK_TYPES (TTT_ID, TTT_CODE, TTT_NAME, TTT_CREATED_BY) VALUES
(1,  'CI', 'Inventario fisico',                  'SYSTEM'),
(2,  'IB', 'Recepcion',                          'SYSTEM'),
(3,  'OB', 'Despacho',                           'SYSTEM'),
(4,  'PA', 'Ocupacion de pallets',               'SYSTEM'),
(5,  'PC', 'Conteo ciclico',                     'SYSTEM'),
(6,  'PK', 'Picking de pedidos',                 'SYSTEM'),
(7,  'PW', 'Ubicacion en bodega',                'SYSTEM'),
(8,  'PZ', 'Conteo por zona',                    'SYSTEM'),
(9,  'RL', 'Resurtido de ubicaciones',           'SYSTEM'),
(10, 'RP', 'Resurtido en bodega',                'SYSTEM'),
(11, 'TR', 'Traslado',                           'SYSTEM'),
(12, 'WI', 'Inventario fisico sin ubicacion',    'SYSTEM');

-- The user may take every task type in the seeded owner and depot.
INSERT INTO TSC_USERS_TASKTYPES (TTU_USER_ID, TTU_TASKTYPE_ID, TTU_OWNER_ID, TTU_DEPOT_ID, TTU_CREATED_BY)
SELECT 1, TTT_ID, 1, 1, 'SYSTEM' FROM TMT_TASK_TYPES ORDER BY TTT_ID;

-- Quality states.
INSERT INTO TMT_QA_STATE_TYPES (QAT_CODE, QAT_NAME) VALUES
('U', 'Libre utilizacion'),
('Q', 'Control de calidad'),
('R', 'Bloqueado');
INSERT INTO TMT_QUALITY_STATES (QST_ID, QST_OWNER_ID, QST_CODE, QST_NAME, QST_QA_TYPE_CODE, QST_ENABLED, QST_CREATED_BY) VALUES
(1, 1, 'DIS', 'Disponible',          'U', 'Y', 'SYSTEM'),
(2, 1, 'CAL', 'Control de calidad',  'Q', 'Y', 'SYSTEM'),
(3, 1, 'BLQ', 'Bloqueado',           'R', 'Y', 'SYSTEM');

-- Units of measure, item types and categories of the owner.
INSERT INTO TIN_UOMS (UOM_ID, UOM_CODE, UOM_DESCRIPTION, UOM_OWNER_ID, UOM_STATE, UOM_CREATED_BY, UOM_TYPE_ID) VALUES
(1, 'UN', 'Unidad', 1, 'A', 'SYSTEM', 1),
(2, 'CJ', 'Caja',   1, 'A', 'SYSTEM', 2),
(3, 'PL', 'Pallet', 1, 'A', 'SYSTEM', 2);

INSERT INTO TMT_ITEM_TYPES (ITT_ID, ITT_OWNER_ID, ITT_CODE, ITT_DESCRIPTION, ITT_CREATED_BY) VALUES
(1, 1, 'GEN', 'General',     'SYSTEM'),
(2, 1, 'PER', 'Perecedero',  'SYSTEM');

INSERT INTO TMT_ITEM_CATEGORIES (ITC_ID, ITC_CODE, ITC_NAME, ITC_DESCRIPTION, ITC_OWNER_ID, ITC_DEPOT_ID, ITC_CREATED_BY,
                                 ITC_ITEM_LOT, ITC_ITEM_SERIAL, ITC_ITEM_CREATED_DATE, ITC_ITEM_EXPIRY_DATE, ITC_ITEM_WEIGHING,
                                 ITC_ITEM_OUTBOUND_SERIAL) VALUES
(1, 'GEN', 'General', 'Categoria general', 1, 1, 'SYSTEM', 'N', 'N', 'N', 'N', 'N', 'N');

-- Locations: types, LPN types and states.
INSERT INTO TLY_LOCATION_TYPES (LCT_CODE, LCT_DESCRIPTION, LCT_CREATED_BY) VALUES
('RCP', 'Posicion de estanteria', 'SYSTEM'),
('PTF', 'Plataforma',             'SYSTEM'),
('TRA', 'Area de transito',       'SYSTEM');

INSERT INTO TIN_LPN_TYPES (LPT_ID, LPT_CODE, LPT_DESCRIPTION) VALUES
(1, 'PAL', 'Pallet'),
(2, 'CAJ', 'Caja');
INSERT INTO TIN_LPN_STATES (LPS_CODE, LPS_DESCRIPTION) VALUES
('A', 'Activo'),
('I', 'Inactivo');
INSERT INTO TIN_LPNITEM_STATES (LST_CODE, LST_DESCRIPTION) VALUES
('A', 'Disponible'),
('I', 'Inactivo');

-- Movement reasons: RSN_NAME as the material-transaction screen filters on it, codes as the
-- tracking screen sends them.
INSERT INTO TMT_REASONS (RSN_CODE, RSN_NAME, RSN_DIRECTION) VALUES
('INB', 'Inbound',          'I'),
('IIB', 'Initial Balance',  'I'),
('IST', 'Input Setting',    'I'),
('MOI', 'Move Order',       'M'),
('OUB', 'Outbound',         'O'),
('OST', 'Output Setting',   'O'),
('IPR', 'Pricing Inbound',  'I'),
('OPR', 'Pricing Outbound', 'O'),
('PWT', 'Putaway',          'M'),
('RLC', 'Relocate',         'M'),
('RPL', 'Replenish',        'M'),
('ITR', 'Transfer Input',   'I'),
('OTR', 'Transfer Output',  'O'),
('TRN', 'Transit',          'M'),
('UNS', 'Unsuscribe',       'O');

-- Inventories: types, counting types, ways to close.
INSERT INTO TIN_INVENTORY_TYPES (IVTP_ID, IVTP_CODE, IVTP_DESCRIPTION) VALUES
(1, 'INVTLOC', 'Inventario por ubicacion'),
(2, 'INVTSKU', 'Inventario por producto');

INSERT INTO TIN_CYCLE_COUNTING_TYPES (CCTT_ID, CCTT_NAME, CCTT_DESCRIPTION) VALUES
(1, 'UBICACION', 'Conteo por ubicacion'),
(2, 'SKU',       'Conteo por producto'),
(3, 'LPN',       'Conteo por LPN');

INSERT INTO TIN_INVENTORY_SETTING_TYPES (INST_ID, INST_CODE, INST_NAME, INST_DESCRIPTION, INST_CREATED_BY) VALUES
(1, 'LAST',  'Ultimo conteo',       'Ajusta a la cantidad del ultimo conteo',                  'SYSTEM'),
(2, 'MATCH', 'Conteos coincidentes', 'Ajusta solo las lineas con dos conteos iguales',          'SYSTEM'),
(3, 'FINAL', 'Cantidad final',       'Ajusta a la cantidad final fijada en la revision',       'SYSTEM');

-- KPI charts of an inventory. IKPI_SQL_GROUP is run for one inventory with the bind :INVT_ID and
-- returns KPI_SERIE and KPI_VALUE; IKPI_SQL_BASE gives the rows it groups.
INSERT INTO TIN_INVENTORY_KPIS (IKPI_ID, IKPI_CODE, IKPI_NAME, IKPI_DESCRIPTION, IKPI_SQL_BASE, IKPI_SQL_GROUP, IKPI_EQ,
                                IKPI_CHART_TYPE, IKPI_SEQUENCE, IKPI_CREATED_BY) VALUES
(1, 'PROGRESS', 'Avance del conteo', 'Ubicaciones contadas y pendientes',
 'SELECT tl.INTL_ID, tl.INTL_STATE FROM TIN_INVENTORY_TASKLINES tl WHERE tl.INTL_INVENTORY_ID = :INVT_ID',
 'SELECT CASE tl.INTL_STATE WHEN ''CO'' THEN ''Contadas'' ELSE ''Pendientes'' END AS KPI_SERIE, COUNT(*) AS KPI_VALUE FROM TIN_INVENTORY_TASKLINES tl WHERE tl.INTL_INVENTORY_ID = :INVT_ID GROUP BY CASE tl.INTL_STATE WHEN ''CO'' THEN ''Contadas'' ELSE ''Pendientes'' END ORDER BY 1',
 'Ubicaciones', 'Pie', 1, 'SYSTEM'),
(2, 'TASKS', 'Tareas por estado', 'Tareas del inventario segun su estado',
 'SELECT it.INVT_TASK_ID, t.TSK_STATE FROM TIN_INVENTORY_TASKS it JOIN TMT_TASKS t ON t.TSK_ID = it.INVT_TASK_ID WHERE it.INVT_INVENTORY_ID = :INVT_ID',
 'SELECT ts.TST_NAME AS KPI_SERIE, COUNT(*) AS KPI_VALUE FROM TIN_INVENTORY_TASKS it JOIN TMT_TASKS t ON t.TSK_ID = it.INVT_TASK_ID JOIN TMT_TASK_STATES ts ON ts.TST_CODE = t.TSK_STATE WHERE it.INVT_INVENTORY_ID = :INVT_ID GROUP BY ts.TST_NAME ORDER BY 1',
 'Tareas', 'Pie', 2, 'SYSTEM'),
(3, 'UNITS', 'Unidades esperadas y contadas', 'Unidades del inventario frente a las del ultimo conteo',
 'SELECT r.KPI_SERIE, r.KPI_VALUE FROM VIN_INVENTORY_RESULTKPI_VO1 r WHERE r.INVT_ID = :INVT_ID',
 'SELECT r.KPI_SERIE, r.KPI_VALUE FROM VIN_INVENTORY_RESULTKPI_VO1 r WHERE r.INVT_ID = :INVT_ID AND r.KPI_SERIE LIKE ''Unidades%'' ORDER BY 1 DESC',
 'Unidades', 'Column', 3, 'SYSTEM');

-- Move every key sequence past the seeded keys.
DO $$
DECLARE
    r record;
    v_max bigint;
BEGIN
    FOR r IN
        SELECT s.sequencename AS seq, c.table_name AS tab, c.column_name AS col
          FROM pg_sequences s
          JOIN information_schema.columns c
            ON c.table_schema = 'public' AND c.column_default = 'nextval(''' || s.sequencename || '''::regclass)'
         WHERE s.schemaname = 'public'
    LOOP
        EXECUTE format('SELECT max(%I) FROM %I', r.col, r.tab) INTO v_max;
        IF v_max IS NOT NULL THEN
            PERFORM setval(CAST(r.seq AS text), v_max);
        END IF;
    END LOOP;
END $$;
