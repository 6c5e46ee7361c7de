-- Stands in for the Oracle packages' procedures of LPN settings, item pricing, replenishment,
-- task maintenance and the import wizards (PK_INVT_MAIN, PK_INVENTORY, PK_REPLENISH,
-- PK_MAINTENANCE): each procedure PK_X.SP_Y is the PL/pgSQL function pk_x.sp_y with the same
-- parameters, its OUT parameters returned as result columns. p_msg is EXIT_SUCCESS on success,
-- otherwise the reason, and then nothing the call did stays.

-- ------------------------------------------------------------------------------------------
-- Shared steps (package-private)
-- ------------------------------------------------------------------------------------------

-- Ids of a list written with commas or semicolons ("12,15" or "12;15").
CREATE FUNCTION pk_invt_main.fn_id_list(p_list varchar) RETURNS SETOF bigint
LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
    v_part text;
BEGIN
    FOREACH v_part IN ARRAY regexp_split_to_array(coalesce(p_list, ''), '[,;]') LOOP
        v_part := btrim(v_part);
        CONTINUE WHEN v_part = '';
        IF v_part !~ '^[0-9]+$' THEN
            RAISE EXCEPTION 'Identificador no valido: %', v_part;
        END IF;
        RETURN NEXT v_part::bigint;
    END LOOP;
END $$;

-- A date given as a date: Date.MinValue (no date in the client) and NULL give now.
CREATE FUNCTION pk_invt_main.fn_doc_date(p_date timestamp) RETURNS timestamp(0)
LANGUAGE sql STABLE AS $$
    SELECT CASE WHEN p_date IS NULL OR p_date < TIMESTAMP '1900-01-01' THEN LOCALTIMESTAMP(0)
                ELSE CAST(p_date AS timestamp(0)) END
$$;

-- A date read from a sheet cell: yyyy-mm-dd, or d/m/yyyy (m/d/yyyy when the second part can only
-- be a day), with an optional time (12-hour when followed by a. m. or p. m., as es-CO writes a date
-- cell). Blank gives NULL; anything else is an error.
CREATE FUNCTION pk_invt_main.fn_text_date(p_text varchar) RETURNS timestamp(0)
LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
    v_m text[];
    v_a int;
    v_b int;
    v_h int;
BEGIN
    IF p_text IS NULL OR btrim(p_text) = '' THEN
        RETURN NULL;
    END IF;
    v_m := regexp_match(btrim(p_text), '^(\d{4})-(\d{1,2})-(\d{1,2})(?:[ T](\d{1,2}):(\d{2})(?::(\d{2}))?)?');
    IF v_m IS NOT NULL THEN
        RETURN make_timestamp(v_m[1]::int, v_m[2]::int, v_m[3]::int,
                              coalesce(v_m[4], '0')::int, coalesce(v_m[5], '0')::int, coalesce(v_m[6], '0')::int);
    END IF;
    v_m := regexp_match(btrim(p_text), '^(\d{1,2})[/.-](\d{1,2})[/.-](\d{4})(?: (\d{1,2}):(\d{2})(?::(\d{2}))?(?: ([ap])\. m\.)?)?');
    IF v_m IS NULL THEN
        RAISE EXCEPTION 'Fecha no valida: %', p_text;
    END IF;
    v_a := v_m[1]::int;
    v_b := v_m[2]::int;
    v_h := coalesce(v_m[4], '0')::int;
    IF v_m[7] IS NOT NULL THEN
        v_h := v_h % 12 + CASE v_m[7] WHEN 'p' THEN 12 ELSE 0 END;
    END IF;
    IF v_b > 12 THEN
        RETURN make_timestamp(v_m[3]::int, v_a, v_b, v_h, coalesce(v_m[5], '0')::int, coalesce(v_m[6], '0')::int);
    END IF;
    RETURN make_timestamp(v_m[3]::int, v_b, v_a, v_h, coalesce(v_m[5], '0')::int, coalesce(v_m[6], '0')::int);
EXCEPTION WHEN datetime_field_overflow OR invalid_datetime_format THEN
    RAISE EXCEPTION 'Fecha no valida: %', p_text;
END $$;

-- The location of a depot with that code (RCP rack position, PTF platform, TRA traffic area).
CREATE FUNCTION pk_invt_main.fn_location_by_code(p_depot_id bigint, p_code varchar,
                                                 OUT location_type varchar, OUT location_id bigint)
LANGUAGE sql STABLE AS $$
    SELECT l.LOCATION_TYPE, l.LOCATION_ID
      FROM VLY_LOCATIONS_VO1 l
     WHERE l.DEPOT_ID = p_depot_id AND upper(l.LOCATION_CODE) = upper(btrim(p_code)) AND l.LOCATION_DELETED = 'N'
     ORDER BY CASE l.LOCATION_TYPE WHEN 'RCP' THEN 1 WHEN 'PTF' THEN 2 ELSE 3 END
     LIMIT 1
$$;

-- One stock movement of LPN item p_lpi_id (owner, depot, item, lot, unit and quality state come
-- from it); the price is the item's unless given, with the item's tax rate on top. As the stock
-- history reads the movements (db/10_lpn.sql), TRL_QTY leaves the source LPN and enters the
-- destination LPN: an output names only its source, an input only its destination, a move both.
CREATE FUNCTION pk_invt_main.fn_stock_track(p_reason varchar, p_lpi_id bigint, p_qty numeric, p_document varchar,
                                            p_username varchar,
                                            p_src_lpn_id bigint, p_src_location_type varchar, p_src_location_id bigint,
                                            p_dst_lpn_id bigint, p_dst_location_type varchar, p_dst_location_id bigint,
                                            p_task_id bigint DEFAULT NULL, p_ref_id bigint DEFAULT NULL,
                                            p_price numeric DEFAULT NULL) RETURNS void
LANGUAGE plpgsql AS $$
BEGIN
    INSERT INTO TIN_TRACKING_LPNS (TRL_OWNER_ID, TRL_DEPOT_ID, TRL_REASON, TRL_DOCUMENT, TRL_TASK_ID, TRL_REF_ID,
                                   TRL_LPN_ID, TRL_LPNITEM_ID, TRL_ITEM_ID, TRL_LOT, TRL_SERIAL, TRL_EXPIRY_DATE,
                                   TRL_QTY, TRL_UOM_ID, TRL_QUALITY_STATE_ID,
                                   TRL_SRC_LPN_ID, TRL_SRC_LOCATION_TYPE, TRL_SRC_LOCATION_ID,
                                   TRL_DST_LPN_ID, TRL_DST_LOCATION_TYPE, TRL_DST_LOCATION_ID,
                                   TRL_PRICE, TRL_PRICETAX, TRL_CREATED_BY)
    SELECT lpn.LPN_OWNER_ID, lpn.LPN_DEPOT_ID, p_reason, p_document, p_task_id, p_ref_id,
           lpn.LPN_ID, lpi.LPI_ID, lpi.LPI_ITEM_ID, lpi.LPI_LOT, lpi.LPI_SERIAL, lpi.LPI_EXPIRY_DATE,
           p_qty, lpi.LPI_UOM_ID, lpi.LPI_QA_STATE_ID,
           p_src_lpn_id, p_src_location_type, p_src_location_id,
           p_dst_lpn_id, p_dst_location_type, p_dst_location_id,
           coalesce(p_price, m.MAI_PRICE), round(coalesce(p_price, m.MAI_PRICE) * (1 + m.MAI_TAXES / 100), 2), p_username
      FROM TIN_LPNITEMS lpi
      JOIN TIN_LPNS lpn ON lpn.LPN_ID = lpi.LPI_LPN_ID
      JOIN TMT_ITEMS m ON m.MAI_ID = lpi.LPI_ITEM_ID
     WHERE lpi.LPI_ID = p_lpi_id;
END $$;

-- The LPN of the owner and depot with that code; when there is none it is made at the location
-- given (an LPN deleted earlier under that code comes back there).
CREATE FUNCTION pk_invt_main.fn_stock_lpn(p_owner_id bigint, p_depot_id bigint, p_code varchar,
                                          p_location_type varchar, p_location_id bigint, p_username varchar) RETURNS bigint
LANGUAGE plpgsql AS $$
DECLARE
    v_lpn TIN_LPNS%ROWTYPE;
BEGIN
    IF p_code IS NULL OR btrim(p_code) = '' THEN
        RAISE EXCEPTION 'Falta el codigo del LPN';
    END IF;
    SELECT * INTO v_lpn FROM TIN_LPNS
     WHERE LPN_OWNER_ID = p_owner_id AND LPN_DEPOT_ID = p_depot_id AND LPN_CODE = btrim(p_code)
     FOR UPDATE;
    IF v_lpn.LPN_ID IS NOT NULL AND v_lpn.LPN_DELETED = 'N' THEN
        RETURN v_lpn.LPN_ID;
    END IF;
    IF p_location_id IS NULL THEN
        RAISE EXCEPTION 'El LPN % no existe y no tiene ubicacion', p_code;
    END IF;
    IF v_lpn.LPN_ID IS NOT NULL THEN
        UPDATE TIN_LPNS
           SET LPN_DELETED = 'N', LPN_STATE = 'A', LPN_LOCATION_TYPE = p_location_type, LPN_LOCATION_ID = p_location_id,
               LPN_MODIFIED_BY = p_username, LPN_MODIFIED_ON = LOCALTIMESTAMP(0), LPN_VERSION = LPN_VERSION + 1
         WHERE LPN_ID = v_lpn.LPN_ID;
        RETURN v_lpn.LPN_ID;
    END IF;
    INSERT INTO TIN_LPNS (LPN_CODE, LPN_OWNER_ID, LPN_DEPOT_ID, LPN_TYPE_ID, LPN_LOCATION_TYPE, LPN_LOCATION_ID,
                          LPN_CREATED_BY, LPN_MODIFIED_BY)
    VALUES (btrim(p_code), p_owner_id, p_depot_id, (SELECT min(LPT_ID) FROM TIN_LPN_TYPES), p_location_type, p_location_id,
            p_username, p_username)
    RETURNING LPN_ID INTO v_lpn.LPN_ID;
    RETURN v_lpn.LPN_ID;
END $$;

-- Adds p_qty of the item to the LPN: to its line of the same item, lot, serial, expiry and quality
-- state, or to a new line. Returns the LPN item.
CREATE FUNCTION pk_invt_main.fn_stock_put(p_lpn_id bigint, p_item_id bigint, p_qty numeric, p_uom_id bigint,
                                          p_qa_state_id bigint, p_lot varchar, p_serial varchar,
                                          p_expiry_date timestamp, p_created_date timestamp, p_weight numeric,
                                          p_username varchar) RETURNS bigint
LANGUAGE plpgsql AS $$
DECLARE
    v_lpi_id bigint;
BEGIN
    SELECT LPI_ID INTO v_lpi_id FROM TIN_LPNITEMS
     WHERE LPI_LPN_ID = p_lpn_id AND LPI_ITEM_ID = p_item_id AND LPI_QA_STATE_ID = p_qa_state_id AND LPI_DELETED = 'N'
       AND coalesce(LPI_LOT, '') = coalesce(p_lot, '') AND coalesce(LPI_SERIAL, '') = coalesce(p_serial, '')
       AND LPI_EXPIRY_DATE IS NOT DISTINCT FROM CAST(p_expiry_date AS timestamp(0))
     ORDER BY LPI_ID
     LIMIT 1
     FOR UPDATE;
    IF FOUND THEN
        UPDATE TIN_LPNITEMS
           SET LPI_QTY = LPI_QTY + p_qty, LPI_MODIFIED_BY = p_username, LPI_MODIFIED_ON = LOCALTIMESTAMP(0),
               LPI_VERSION = LPI_VERSION + 1
         WHERE LPI_ID = v_lpi_id;
        RETURN v_lpi_id;
    END IF;
    INSERT INTO TIN_LPNITEMS (LPI_LPN_ID, LPI_ITEM_ID, LPI_UOM_ID, LPI_QTY, LPI_QA_STATE_ID, LPI_LOT, LPI_EXPIRY_DATE,
                              LPI_CREATED_DATE, LPI_WEIGHT, LPI_SERIAL, LPI_CREATED_BY, LPI_MODIFIED_BY)
    VALUES (p_lpn_id, p_item_id, p_uom_id, p_qty, p_qa_state_id, nullif(p_lot, ''), p_expiry_date,
            p_created_date, p_weight, nullif(p_serial, ''), p_username, p_username)
    RETURNING LPI_ID INTO v_lpi_id;
    RETURN v_lpi_id;
END $$;

-- Takes p_qty from an LPN item; only the unbooked quantity can go. A line left at 0 is removed.
CREATE FUNCTION pk_invt_main.fn_stock_take(p_lpi_id bigint, p_qty numeric, p_username varchar) RETURNS void
LANGUAGE plpgsql AS $$
DECLARE
    v_lpi TIN_LPNITEMS%ROWTYPE;
BEGIN
    SELECT * INTO v_lpi FROM TIN_LPNITEMS WHERE LPI_ID = p_lpi_id AND LPI_DELETED = 'N' FOR UPDATE;
    IF NOT FOUND THEN
        RAISE EXCEPTION 'La linea de LPN % no existe', p_lpi_id;
    END IF;
    IF p_qty > v_lpi.LPI_QTY - v_lpi.LPI_QTY_BOOKING THEN
        RAISE EXCEPTION 'Cantidad insuficiente: se piden %, hay % disponibles', trim_scale(p_qty),
                        trim_scale(v_lpi.LPI_QTY - v_lpi.LPI_QTY_BOOKING);
    END IF;
    UPDATE TIN_LPNITEMS
       SET LPI_QTY = LPI_QTY - p_qty,
           LPI_DELETED = CASE WHEN LPI_QTY - p_qty = 0 AND LPI_QTY_BOOKING = 0 THEN 'Y' ELSE 'N' END,
           LPI_MODIFIED_BY = p_username, LPI_MODIFIED_ON = LOCALTIMESTAMP(0), LPI_VERSION = LPI_VERSION + 1
     WHERE LPI_ID = p_lpi_id;
END $$;

-- Moves p_qty of an LPN item into another LPN (same item, lot, serial, dates and state) and
-- returns the destination line.
CREATE FUNCTION pk_invt_main.fn_stock_move(p_lpi_id bigint, p_qty numeric, p_dst_lpn_id bigint, p_username varchar) RETURNS bigint
LANGUAGE plpgsql AS $$
DECLARE
    v_lpi TIN_LPNITEMS%ROWTYPE;
BEGIN
    SELECT * INTO v_lpi FROM TIN_LPNITEMS WHERE LPI_ID = p_lpi_id;
    PERFORM pk_invt_main.fn_stock_take(p_lpi_id, p_qty, p_username);
    RETURN pk_invt_main.fn_stock_put(p_dst_lpn_id, v_lpi.LPI_ITEM_ID, p_qty, v_lpi.LPI_UOM_ID, v_lpi.LPI_QA_STATE_ID,
                                     v_lpi.LPI_LOT, v_lpi.LPI_SERIAL, v_lpi.LPI_EXPIRY_DATE, v_lpi.LPI_CREATED_DATE,
                                     v_lpi.LPI_WEIGHT, p_username);
END $$;

-- One message of the loader log of an import run.
CREATE FUNCTION pk_invt_main.fn_loader_log(p_process_id bigint, p_line bigint, p_message varchar, p_username varchar) RETURNS void
LANGUAGE sql AS $$
    INSERT INTO TMT_LOADER_LOG (ILDRG_PROCESS_ID, ILDRG_LINE, ILDRG_ERROR_MESSAGE, ILDRG_CREATED_BY)
    VALUES (p_process_id, p_line, p_message, p_username)
$$;

-- ------------------------------------------------------------------------------------------
-- LPN settings (stock adjustment documents) and their lines: PK_INVT_MAIN
-- ------------------------------------------------------------------------------------------

-- The open setting p_id, or an error naming why it can't be changed.
CREATE FUNCTION pk_invt_main.fn_setting_open(p_id bigint) RETURNS TIN_LPN_SETTINGS
LANGUAGE plpgsql AS $$
DECLARE
    v_lst TIN_LPN_SETTINGS%ROWTYPE;
BEGIN
    SELECT * INTO v_lst FROM TIN_LPN_SETTINGS WHERE LST_ID = p_id AND LST_DELETED = 'N' FOR UPDATE;
    IF NOT FOUND THEN
        RAISE EXCEPTION 'El ajuste % no existe', p_id;
    END IF;
    IF v_lst.LST_STATE <> 'PE' THEN
        RAISE EXCEPTION 'El ajuste % ya esta cerrado', p_id;
    END IF;
    RETURN v_lst;
END $$;

CREATE FUNCTION pk_invt_main.sp_tin_lpn_settings_id(OUT p_msg varchar, OUT p_id numeric)
LANGUAGE plpgsql AS $$
BEGIN
    p_id := nextval('TIN_LPN_SETTINGS_SEQ');
    p_msg := 'EXIT_SUCCESS';
END $$;

CREATE FUNCTION pk_invt_main.sp_tin_lpn_settings_create(p_id numeric, p_owner_id numeric, p_depot_id numeric,
                                                        p_document varchar, p_notes varchar, p_date timestamp,
                                                        p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
BEGIN
    IF EXISTS (SELECT 1 FROM TIN_LPN_SETTINGS WHERE LST_ID = p_id) THEN
        RAISE EXCEPTION 'El ajuste % ya existe', p_id;
    END IF;
    INSERT INTO TIN_LPN_SETTINGS (LST_ID, LST_DOCUMENT, LST_NOTES, LST_OWNER_ID, LST_DEPOT_ID, LST_STATE, LST_DATE,
                                  LST_CREATED_BY, LST_MODIFIED_BY)
    VALUES (coalesce(p_id, nextval('TIN_LPN_SETTINGS_SEQ')), p_document, p_notes, p_owner_id, p_depot_id, 'PE',
            pk_invt_main.fn_doc_date(p_date), p_username, p_username);
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

CREATE FUNCTION pk_invt_main.sp_tin_lpn_settings_update(p_id numeric, p_owner_id numeric, p_depot_id numeric,
                                                        p_document varchar, p_notes varchar, p_username varchar,
                                                        OUT p_msg varchar)
LANGUAGE plpgsql AS $$
BEGIN
    PERFORM pk_invt_main.fn_setting_open(p_id::bigint);
    UPDATE TIN_LPN_SETTINGS
       SET LST_OWNER_ID = coalesce(p_owner_id, LST_OWNER_ID), LST_DEPOT_ID = coalesce(p_depot_id, LST_DEPOT_ID),
           LST_DOCUMENT = p_document, LST_NOTES = p_notes,
           LST_MODIFIED_BY = p_username, LST_MODIFIED_ON = LOCALTIMESTAMP(0), LST_VERSION = LST_VERSION + 1
     WHERE LST_ID = p_id;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- A setting is deleted with its lines; a processed one stays.
CREATE FUNCTION pk_invt_main.sp_tin_lpn_settings_deleted(p_id numeric, p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
BEGIN
    PERFORM pk_invt_main.fn_setting_open(p_id::bigint);
    UPDATE TIN_LPN_SETTINGSLINES
       SET LSL_DELETED = 'Y', LSL_MODIFIED_BY = p_username, LSL_MODIFIED_ON = LOCALTIMESTAMP(0), LSL_VERSION = LSL_VERSION + 1
     WHERE LSL_LPNSETTING_ID = p_id AND LSL_DELETED = 'N';
    UPDATE TIN_LPN_SETTINGS
       SET LST_DELETED = 'Y', LST_MODIFIED_BY = p_username, LST_MODIFIED_ON = LOCALTIMESTAMP(0), LST_VERSION = LST_VERSION + 1
     WHERE LST_ID = p_id;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- The grid sends all three quantities but the user edited one: the one that differs from the
-- stored line decides (quantity or before: after = before + quantity; after: quantity = after -
-- before). Prices follow the quantity.
CREATE FUNCTION pk_invt_main.sp_tin_lpn_settingslines_upd(p_id numeric, p_qty_before numeric, p_qty numeric,
                                                          p_qty_ater numeric, p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_lsl TIN_LPN_SETTINGSLINES%ROWTYPE;
    v_before numeric;
    v_qty numeric;
    v_after numeric;
BEGIN
    SELECT * INTO v_lsl FROM TIN_LPN_SETTINGSLINES WHERE LSL_ID = p_id AND LSL_DELETED = 'N' FOR UPDATE;
    IF NOT FOUND THEN
        RAISE EXCEPTION 'La linea de ajuste % no existe', p_id;
    END IF;
    PERFORM pk_invt_main.fn_setting_open(v_lsl.LSL_LPNSETTING_ID);
    v_before := coalesce(p_qty_before, v_lsl.LSL_QTY_BEFORE);
    v_qty := coalesce(p_qty, v_lsl.LSL_QTY);
    v_after := coalesce(p_qty_ater, v_lsl.LSL_QTY_AFTER);
    IF v_after <> v_lsl.LSL_QTY_AFTER AND v_qty = v_lsl.LSL_QTY THEN
        v_qty := v_after - v_before;
    ELSE
        v_after := v_before + v_qty;
    END IF;
    IF v_after < 0 THEN
        RAISE EXCEPTION 'La cantidad final de la linea % no puede ser negativa (%)', p_id, trim_scale(v_after);
    END IF;
    UPDATE TIN_LPN_SETTINGSLINES
       SET LSL_QTY_BEFORE = v_before, LSL_QTY = v_qty, LSL_QTY_AFTER = v_after,
           LSL_PRICE = v_qty * LSL_ITEM_PRICE,
           LSL_PRICETAX = round(v_qty * LSL_ITEM_PRICE * (1 + LSL_TAXES / 100), 2),
           LSL_MODIFIED_BY = p_username, LSL_MODIFIED_ON = LOCALTIMESTAMP(0), LSL_VERSION = LSL_VERSION + 1
     WHERE LSL_ID = p_id;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- Deletes the lines of the list (ids separated by ';' or ','), all of an open setting.
CREATE FUNCTION pk_invt_main.sp_lpn_settinglines_delete(p_lsl_ids varchar, p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_id bigint;
    v_setting bigint;
    v_count int := 0;
BEGIN
    FOR v_id IN SELECT DISTINCT x FROM pk_invt_main.fn_id_list(p_lsl_ids) x LOOP
        SELECT LSL_LPNSETTING_ID INTO v_setting FROM TIN_LPN_SETTINGSLINES WHERE LSL_ID = v_id AND LSL_DELETED = 'N';
        IF NOT FOUND THEN
            RAISE EXCEPTION 'La linea de ajuste % no existe', v_id;
        END IF;
        PERFORM pk_invt_main.fn_setting_open(v_setting);
        UPDATE TIN_LPN_SETTINGSLINES
           SET LSL_DELETED = 'Y', LSL_MODIFIED_BY = p_username, LSL_MODIFIED_ON = LOCALTIMESTAMP(0), LSL_VERSION = LSL_VERSION + 1
         WHERE LSL_ID = v_id;
        v_count := v_count + 1;
    END LOOP;
    IF v_count = 0 THEN
        RAISE EXCEPTION 'No se indicaron lineas a borrar';
    END IF;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

CREATE FUNCTION pk_invt_main.sp_tin_lpn_settingsline_del(p_id numeric, p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
BEGIN
    p_msg := pk_invt_main.sp_lpn_settinglines_delete(CAST(p_id AS varchar), p_username);
END $$;

-- Applies the setting: the after-quantity of each line becomes the quantity of its LPN item. A
-- line without stock yet puts the item on its LPN (made at the line's location when missing);
-- 0 removes the stock. Each change is an input (IST) or output (OST) movement under the
-- setting's document, and the setting is closed.
CREATE FUNCTION pk_invt_main.sp_lpn_setting_process(p_lst_id numeric, p_lst_owner_id numeric, p_lst_depot_id numeric,
                                                    p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_lst TIN_LPN_SETTINGS%ROWTYPE;
    v_lsl TIN_LPN_SETTINGSLINES%ROWTYPE;
    v_lpi TIN_LPNITEMS%ROWTYPE;
    v_lpn TIN_LPNS%ROWTYPE;
    v_lpn_id bigint;
    v_diff numeric;
    v_lines int := 0;
BEGIN
    v_lst := pk_invt_main.fn_setting_open(p_lst_id::bigint);
    IF v_lst.LST_OWNER_ID <> p_lst_owner_id OR v_lst.LST_DEPOT_ID <> p_lst_depot_id THEN
        RAISE EXCEPTION 'El ajuste % no es de este propietario y bodega', p_lst_id;
    END IF;
    FOR v_lsl IN SELECT * FROM TIN_LPN_SETTINGSLINES
                  WHERE LSL_LPNSETTING_ID = v_lst.LST_ID AND LSL_DELETED = 'N' ORDER BY LSL_ID LOOP
        v_lines := v_lines + 1;
        IF v_lsl.LSL_QTY_AFTER < 0 THEN
            RAISE EXCEPTION 'La cantidad final de la linea % es negativa', v_lsl.LSL_ID;
        END IF;
        v_lpi := NULL;
        IF v_lsl.LSL_LPNITEM_ID IS NOT NULL THEN
            SELECT * INTO v_lpi FROM TIN_LPNITEMS WHERE LPI_ID = v_lsl.LSL_LPNITEM_ID AND LPI_DELETED = 'N' FOR UPDATE;
        END IF;
        IF v_lpi.LPI_ID IS NULL THEN
            v_lpn_id := NULL;
            IF v_lsl.LSL_LPN_ID IS NOT NULL THEN
                SELECT LPN_ID INTO v_lpn_id FROM TIN_LPNS WHERE LPN_ID = v_lsl.LSL_LPN_ID AND LPN_DELETED = 'N';
            END IF;
            IF v_lpn_id IS NULL THEN
                v_lpn_id := pk_invt_main.fn_stock_lpn(v_lst.LST_OWNER_ID, v_lst.LST_DEPOT_ID, v_lsl.LSL_LPN_CODE,
                                                      v_lsl.LSL_LOCATION_TYPE, v_lsl.LSL_LOCATION_ID, p_username);
            END IF;
            SELECT * INTO v_lpi FROM TIN_LPNITEMS
             WHERE LPI_LPN_ID = v_lpn_id AND LPI_ITEM_ID = v_lsl.LSL_ITEM_ID AND LPI_QA_STATE_ID = v_lsl.LSL_ITEM_QA_STATE_ID
               AND coalesce(LPI_LOT, '') = coalesce(v_lsl.LSL_ITEM_LOT, '')
               AND coalesce(LPI_SERIAL, '') = coalesce(v_lsl.LSL_ITEM_SERIAL, '') AND LPI_DELETED = 'N'
             ORDER BY LPI_ID LIMIT 1
             FOR UPDATE;
        ELSE
            v_lpn_id := v_lpi.LPI_LPN_ID;
        END IF;
        SELECT * INTO v_lpn FROM TIN_LPNS WHERE LPN_ID = v_lpn_id;
        v_diff := v_lsl.LSL_QTY_AFTER - coalesce(v_lpi.LPI_QTY, 0);
        IF v_lpi.LPI_ID IS NOT NULL THEN
            IF v_lsl.LSL_QTY_AFTER < v_lpi.LPI_QTY_BOOKING THEN
                RAISE EXCEPTION 'La linea % deja en el LPN % menos de lo reservado (%)', v_lsl.LSL_ID, v_lpn.LPN_CODE,
                                trim_scale(v_lpi.LPI_QTY_BOOKING);
            END IF;
            UPDATE TIN_LPNITEMS
               SET LPI_QTY = v_lsl.LSL_QTY_AFTER,
                   LPI_DELETED = CASE WHEN v_lsl.LSL_QTY_AFTER = 0 AND LPI_QTY_BOOKING = 0 THEN 'Y' ELSE 'N' END,
                   LPI_MODIFIED_BY = p_username, LPI_MODIFIED_ON = LOCALTIMESTAMP(0), LPI_VERSION = LPI_VERSION + 1
             WHERE LPI_ID = v_lpi.LPI_ID;
        ELSIF v_lsl.LSL_QTY_AFTER > 0 THEN
            v_lpi.LPI_ID := pk_invt_main.fn_stock_put(v_lpn_id, v_lsl.LSL_ITEM_ID, v_lsl.LSL_QTY_AFTER, v_lsl.LSL_UOM_ID,
                                                      v_lsl.LSL_ITEM_QA_STATE_ID, v_lsl.LSL_ITEM_LOT, v_lsl.LSL_ITEM_SERIAL,
                                                      v_lsl.LSL_ITEM_EXPIRY_DATE, v_lsl.LSL_ITEM_CREATED_DATE,
                                                      v_lsl.LSL_ITEM_WEIGHT, p_username);
        END IF;
        IF v_diff > 0 THEN
            PERFORM pk_invt_main.fn_stock_track('IST', v_lpi.LPI_ID, v_diff, v_lst.LST_DOCUMENT, p_username,
                                                NULL, NULL, NULL, v_lpn.LPN_ID, v_lpn.LPN_LOCATION_TYPE, v_lpn.LPN_LOCATION_ID,
                                                p_ref_id => v_lsl.LSL_ID, p_price => v_lsl.LSL_ITEM_PRICE);
        ELSIF v_diff < 0 THEN
            PERFORM pk_invt_main.fn_stock_track('OST', v_lpi.LPI_ID, -v_diff, v_lst.LST_DOCUMENT, p_username,
                                                v_lpn.LPN_ID, v_lpn.LPN_LOCATION_TYPE, v_lpn.LPN_LOCATION_ID, NULL, NULL, NULL,
                                                p_ref_id => v_lsl.LSL_ID, p_price => v_lsl.LSL_ITEM_PRICE);
        END IF;
        UPDATE TIN_LPN_SETTINGSLINES
           SET LSL_LPNITEM_ID = coalesce(v_lpi.LPI_ID, LSL_LPNITEM_ID), LSL_LPN_ID = v_lpn.LPN_ID,
               LSL_LOCATION_TYPE = v_lpn.LPN_LOCATION_TYPE, LSL_LOCATION_ID = v_lpn.LPN_LOCATION_ID,
               LSL_MODIFIED_BY = p_username, LSL_MODIFIED_ON = LOCALTIMESTAMP(0), LSL_VERSION = LSL_VERSION + 1
         WHERE LSL_ID = v_lsl.LSL_ID;
    END LOOP;
    IF v_lines = 0 THEN
        RAISE EXCEPTION 'El ajuste % no tiene lineas', p_lst_id;
    END IF;
    UPDATE TIN_LPN_SETTINGS
       SET LST_STATE = 'CO', LST_MODIFIED_BY = p_username, LST_MODIFIED_ON = LOCALTIMESTAMP(0), LST_VERSION = LST_VERSION + 1
     WHERE LST_ID = v_lst.LST_ID;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- ------------------------------------------------------------------------------------------
-- Item pricing batches and their lines: PK_INVT_MAIN
-- ------------------------------------------------------------------------------------------

CREATE FUNCTION pk_invt_main.fn_pricing_open(p_id bigint) RETURNS TMT_ITEM_PRICING
LANGUAGE plpgsql AS $$
DECLARE
    v_itpr TMT_ITEM_PRICING%ROWTYPE;
BEGIN
    SELECT * INTO v_itpr FROM TMT_ITEM_PRICING WHERE ITPR_ID = p_id AND ITPR_DELETED = 'N' FOR UPDATE;
    IF NOT FOUND THEN
        RAISE EXCEPTION 'La lista de precios % no existe', p_id;
    END IF;
    IF v_itpr.ITPR_STATE <> 'PE' THEN
        RAISE EXCEPTION 'La lista de precios % ya esta cerrada', p_id;
    END IF;
    RETURN v_itpr;
END $$;

CREATE FUNCTION pk_invt_main.sp_tmt_item_pricing_id(OUT p_msg varchar, OUT p_id numeric)
LANGUAGE plpgsql AS $$
BEGIN
    p_id := nextval('TMT_ITEM_PRICING_SEQ');
    p_msg := 'EXIT_SUCCESS';
END $$;

CREATE FUNCTION pk_invt_main.sp_tmt_item_pricing_create(p_id numeric, p_owner_id numeric, p_depot_id numeric,
                                                        p_description varchar, p_notes varchar, p_date timestamp,
                                                        p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
BEGIN
    IF EXISTS (SELECT 1 FROM TMT_ITEM_PRICING WHERE ITPR_ID = p_id) THEN
        RAISE EXCEPTION 'La lista de precios % ya existe', p_id;
    END IF;
    INSERT INTO TMT_ITEM_PRICING (ITPR_ID, ITPR_OWNER_ID, ITPR_DEPOT_ID, ITPR_DESCRIPTION, ITPR_DATE, ITPR_STATE, ITPR_NOTES,
                                  ITPR_CREATED_BY, ITPR_MODIFIED_BY)
    VALUES (coalesce(p_id, nextval('TMT_ITEM_PRICING_SEQ')), p_owner_id, p_depot_id, p_description,
            pk_invt_main.fn_doc_date(p_date), 'PE', p_notes, p_username, p_username);
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

CREATE FUNCTION pk_invt_main.sp_tmt_item_pricing_update(p_id numeric, p_owner_id numeric, p_depot_id numeric,
                                                        p_description varchar, p_notes varchar, p_username varchar,
                                                        OUT p_msg varchar)
LANGUAGE plpgsql AS $$
BEGIN
    PERFORM pk_invt_main.fn_pricing_open(p_id::bigint);
    UPDATE TMT_ITEM_PRICING
       SET ITPR_OWNER_ID = coalesce(p_owner_id, ITPR_OWNER_ID), ITPR_DEPOT_ID = coalesce(p_depot_id, ITPR_DEPOT_ID),
           ITPR_DESCRIPTION = p_description, ITPR_NOTES = p_notes,
           ITPR_MODIFIED_BY = p_username, ITPR_MODIFIED_ON = LOCALTIMESTAMP(0), ITPR_VERSION = ITPR_VERSION + 1
     WHERE ITPR_ID = p_id;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

CREATE FUNCTION pk_invt_main.sp_tmt_item_pricing_deleted(p_id numeric, p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
BEGIN
    PERFORM pk_invt_main.fn_pricing_open(p_id::bigint);
    UPDATE TMT_ITEM_PRICING_LINES
       SET ITPL_DELETED = 'Y', ITPL_MODIFIED_BY = p_username, ITPL_MODIFIED_ON = LOCALTIMESTAMP(0), ITPL_VERSION = ITPL_VERSION + 1
     WHERE ITPL_PRICING_ID = p_id AND ITPL_DELETED = 'N';
    UPDATE TMT_ITEM_PRICING
       SET ITPR_DELETED = 'Y', ITPR_MODIFIED_BY = p_username, ITPR_MODIFIED_ON = LOCALTIMESTAMP(0), ITPR_VERSION = ITPR_VERSION + 1
     WHERE ITPR_ID = p_id;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

CREATE FUNCTION pk_invt_main.sp_tmt_item_pricinglines_upd(p_id numeric, p_new_value numeric, p_username varchar,
                                                          OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_pricing bigint;
BEGIN
    SELECT ITPL_PRICING_ID INTO v_pricing FROM TMT_ITEM_PRICING_LINES WHERE ITPL_ID = p_id AND ITPL_DELETED = 'N';
    IF NOT FOUND THEN
        RAISE EXCEPTION 'La linea de precios % no existe', p_id;
    END IF;
    PERFORM pk_invt_main.fn_pricing_open(v_pricing);
    IF p_new_value IS NULL OR p_new_value < 0 THEN
        RAISE EXCEPTION 'Precio no valido: %', coalesce(CAST(p_new_value AS varchar), '(vacio)');
    END IF;
    UPDATE TMT_ITEM_PRICING_LINES
       SET ITPL_NEW_VALUE = p_new_value,
           ITPL_MODIFIED_BY = p_username, ITPL_MODIFIED_ON = LOCALTIMESTAMP(0), ITPL_VERSION = ITPL_VERSION + 1
     WHERE ITPL_ID = p_id;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

CREATE FUNCTION pk_invt_main.sp_tmt_item_pricinglines_del(p_id numeric, p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_pricing bigint;
BEGIN
    SELECT ITPL_PRICING_ID INTO v_pricing FROM TMT_ITEM_PRICING_LINES WHERE ITPL_ID = p_id AND ITPL_DELETED = 'N';
    IF NOT FOUND THEN
        RAISE EXCEPTION 'La linea de precios % no existe', p_id;
    END IF;
    PERFORM pk_invt_main.fn_pricing_open(v_pricing);
    UPDATE TMT_ITEM_PRICING_LINES
       SET ITPL_DELETED = 'Y', ITPL_MODIFIED_BY = p_username, ITPL_MODIFIED_ON = LOCALTIMESTAMP(0), ITPL_VERSION = ITPL_VERSION + 1
     WHERE ITPL_ID = p_id;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- The pricing process: each line's item takes its new price (the line keeps the price it
-- replaced), the stock of the item is revalued (a Pricing Outbound movement at the old price and
-- a Pricing Inbound at the new one per LPN item), and the batch is closed.
CREATE FUNCTION pk_invt_main.sp_pricing_items(p_pricing_id numeric, p_owner_id numeric, p_depot_id numeric,
                                              p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_itpr TMT_ITEM_PRICING%ROWTYPE;
    v_itpl TMT_ITEM_PRICING_LINES%ROWTYPE;
    v_item TMT_ITEMS%ROWTYPE;
    v_stock record;
    v_lines int := 0;
BEGIN
    v_itpr := pk_invt_main.fn_pricing_open(p_pricing_id::bigint);
    IF v_itpr.ITPR_OWNER_ID <> p_owner_id OR v_itpr.ITPR_DEPOT_ID <> p_depot_id THEN
        RAISE EXCEPTION 'La lista de precios % no es de este propietario y bodega', p_pricing_id;
    END IF;
    FOR v_itpl IN SELECT * FROM TMT_ITEM_PRICING_LINES
                   WHERE ITPL_PRICING_ID = v_itpr.ITPR_ID AND ITPL_DELETED = 'N' ORDER BY ITPL_ID LOOP
        v_lines := v_lines + 1;
        SELECT * INTO v_item FROM TMT_ITEMS WHERE MAI_ID = v_itpl.ITPL_ITEM_ID FOR UPDATE;
        IF NOT FOUND OR v_item.MAI_OWNER_ID <> v_itpr.ITPR_OWNER_ID THEN
            RAISE EXCEPTION 'El articulo % de la linea % no es del propietario', v_itpl.ITPL_ITEM_ID, v_itpl.ITPL_ID;
        END IF;
        UPDATE TMT_ITEMS
           SET MAI_PRICE = v_itpl.ITPL_NEW_VALUE, MAI_MODIFIED_BY = p_username, MAI_MODIFIED_ON = LOCALTIMESTAMP(0),
               MAI_VERSION = MAI_VERSION + 1
         WHERE MAI_ID = v_item.MAI_ID;
        UPDATE TMT_ITEM_PRICING_LINES
           SET ITPL_PREVIOUS_VALUE = v_item.MAI_PRICE, ITPL_MODIFIED_BY = p_username, ITPL_MODIFIED_ON = LOCALTIMESTAMP(0),
               ITPL_VERSION = ITPL_VERSION + 1
         WHERE ITPL_ID = v_itpl.ITPL_ID;
        IF v_item.MAI_PRICE <> v_itpl.ITPL_NEW_VALUE THEN
            FOR v_stock IN SELECT lpi.LPI_ID, lpi.LPI_QTY, lpn.LPN_ID, lpn.LPN_LOCATION_TYPE, lpn.LPN_LOCATION_ID
                             FROM TIN_LPNITEMS lpi
                             JOIN TIN_LPNS lpn ON lpn.LPN_ID = lpi.LPI_LPN_ID
                            WHERE lpi.LPI_ITEM_ID = v_item.MAI_ID AND lpi.LPI_DELETED = 'N' AND lpn.LPN_DELETED = 'N'
                              AND lpi.LPI_QTY > 0
                            ORDER BY lpi.LPI_ID LOOP
                PERFORM pk_invt_main.fn_stock_track('OPR', v_stock.LPI_ID, v_stock.LPI_QTY, CAST(v_itpr.ITPR_ID AS varchar),
                                                    p_username, v_stock.LPN_ID, v_stock.LPN_LOCATION_TYPE,
                                                    v_stock.LPN_LOCATION_ID, NULL, NULL, NULL,
                                                    p_ref_id => v_itpl.ITPL_ID, p_price => v_item.MAI_PRICE);
                PERFORM pk_invt_main.fn_stock_track('IPR', v_stock.LPI_ID, v_stock.LPI_QTY, CAST(v_itpr.ITPR_ID AS varchar),
                                                    p_username, NULL, NULL, NULL, v_stock.LPN_ID,
                                                    v_stock.LPN_LOCATION_TYPE, v_stock.LPN_LOCATION_ID,
                                                    p_ref_id => v_itpl.ITPL_ID, p_price => v_itpl.ITPL_NEW_VALUE);
            END LOOP;
        END IF;
    END LOOP;
    IF v_lines = 0 THEN
        RAISE EXCEPTION 'La lista de precios % no tiene lineas', p_pricing_id;
    END IF;
    UPDATE TMT_ITEM_PRICING
       SET ITPR_STATE = 'CO', ITPR_MODIFIED_BY = p_username, ITPR_MODIFIED_ON = LOCALTIMESTAMP(0), ITPR_VERSION = ITPR_VERSION + 1
     WHERE ITPR_ID = v_itpr.ITPR_ID;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- ------------------------------------------------------------------------------------------
-- Task actions: PK_MAINTENANCE. States: PE pending, AC active (enabled), WP in progress,
-- PA paused, CO complete, CA canceled.
-- ------------------------------------------------------------------------------------------

-- Why action p_action (ENABLE, COMPLETE, CANCEL, PRIORITY, USER, EDIT) can't be done on the task,
-- or NULL when it can.
CREATE FUNCTION pk_maintenance.fn_task_refusal(p_task_id bigint, p_action varchar) RETURNS varchar
LANGUAGE plpgsql STABLE AS $$
DECLARE
    v_state varchar;
    v_state_name varchar;
BEGIN
    SELECT t.TSK_STATE, coalesce(ts.TST_NAME, t.TSK_STATE) INTO v_state, v_state_name
      FROM TMT_TASKS t LEFT JOIN TMT_TASK_STATES ts ON ts.TST_CODE = t.TSK_STATE
     WHERE t.TSK_ID = p_task_id AND t.TSK_DELETED = 'N';
    IF NOT FOUND THEN
        RETURN format('La tarea %s no existe', coalesce(CAST(p_task_id AS varchar), '(vacia)'));
    END IF;
    IF (p_action = 'ENABLE' AND v_state NOT IN ('PE', 'PA'))
       OR (p_action = 'COMPLETE' AND v_state NOT IN ('AC', 'WP', 'PA'))
       OR (p_action = 'CANCEL' AND v_state NOT IN ('PE', 'AC', 'PA'))
       OR (p_action IN ('PRIORITY', 'USER') AND v_state IN ('CO', 'CA')) THEN
        RETURN format('La tarea %s esta %s', p_task_id, v_state_name);
    END IF;
    RETURN NULL;
END $$;

-- Tasks of a list; an empty list or a refused task stops the whole call.
CREATE FUNCTION pk_maintenance.fn_task_list(p_tasks_id varchar, p_action varchar) RETURNS SETOF bigint
LANGUAGE plpgsql STABLE AS $$
DECLARE
    v_id bigint;
    v_refusal varchar;
    v_count int := 0;
BEGIN
    FOR v_id IN SELECT DISTINCT x FROM pk_invt_main.fn_id_list(p_tasks_id) x ORDER BY 1 LOOP
        v_refusal := pk_maintenance.fn_task_refusal(v_id, p_action);
        IF v_refusal IS NOT NULL THEN
            RAISE EXCEPTION '%', v_refusal;
        END IF;
        v_count := v_count + 1;
        RETURN NEXT v_id;
    END LOOP;
    IF v_count = 0 THEN
        RAISE EXCEPTION 'No se indicaron tareas';
    END IF;
END $$;

CREATE FUNCTION pk_maintenance.fn_task_set_state(p_task_id bigint, p_state varchar, p_username varchar) RETURNS void
LANGUAGE sql AS $$
    UPDATE TMT_TASKS
       SET TSK_STATE = p_state,
           TSK_ENABLED_DATE = CASE WHEN p_state = 'AC' THEN LOCALTIMESTAMP(0) ELSE TSK_ENABLED_DATE END,
           TSK_MODIFIED_BY = p_username, TSK_MODIFIED_ON = LOCALTIMESTAMP(0), TSK_VERSION = TSK_VERSION + 1
     WHERE TSK_ID = p_task_id
$$;

-- Does action p_action on one task, which then takes state p_state, or tells why it can't.
CREATE FUNCTION pk_maintenance.fn_task_act(p_task_id numeric, p_action varchar, p_state varchar, p_username varchar)
RETURNS varchar
LANGUAGE plpgsql AS $$
DECLARE
    v_msg varchar;
BEGIN
    v_msg := coalesce(pk_maintenance.fn_task_refusal(p_task_id::bigint, p_action), 'EXIT_SUCCESS');
    IF v_msg = 'EXIT_SUCCESS' THEN
        PERFORM pk_maintenance.fn_task_set_state(p_task_id::bigint, p_state, p_username);
    END IF;
    RETURN v_msg;
END $$;

-- The same on each task of a list; one refused task leaves them all as they were.
CREATE FUNCTION pk_maintenance.fn_task_act_all(p_tasks_id varchar, p_action varchar, p_state varchar,
                                               p_username varchar) RETURNS varchar
LANGUAGE plpgsql AS $$
DECLARE
    v_id bigint;
BEGIN
    FOR v_id IN SELECT x FROM pk_maintenance.fn_task_list(p_tasks_id, p_action) x LOOP
        PERFORM pk_maintenance.fn_task_set_state(v_id, p_state, p_username);
    END LOOP;
    RETURN 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    RETURN SQLERRM;
END $$;

CREATE FUNCTION pk_maintenance.sp_tasks_enable_vld(p_task_id numeric, OUT p_msg varchar)
LANGUAGE sql STABLE AS $$
    SELECT coalesce(pk_maintenance.fn_task_refusal(p_task_id::bigint, 'ENABLE'), 'EXIT_SUCCESS')
$$;

CREATE FUNCTION pk_maintenance.sp_tasks_enable(p_task_id numeric, p_uname varchar, OUT p_msg varchar)
LANGUAGE sql AS $$
    SELECT pk_maintenance.fn_task_act(p_task_id, 'ENABLE', 'AC', p_uname)
$$;

CREATE FUNCTION pk_maintenance.sp_tasks_enable_all(p_tasks_id varchar, p_username varchar, OUT p_msg varchar)
LANGUAGE sql AS $$
    SELECT pk_maintenance.fn_task_act_all(p_tasks_id, 'ENABLE', 'AC', p_username)
$$;

CREATE FUNCTION pk_maintenance.sp_tasks_complete_vld(p_task_id numeric, OUT p_msg varchar)
LANGUAGE sql STABLE AS $$
    SELECT coalesce(pk_maintenance.fn_task_refusal(p_task_id::bigint, 'COMPLETE'), 'EXIT_SUCCESS')
$$;

CREATE FUNCTION pk_maintenance.sp_tasks_complete(p_task_id numeric, p_uname varchar, OUT p_msg varchar)
LANGUAGE sql AS $$
    SELECT pk_maintenance.fn_task_act(p_task_id, 'COMPLETE', 'CO', p_uname)
$$;

CREATE FUNCTION pk_maintenance.sp_tasks_complete_all(p_tasks_id varchar, p_username varchar, OUT p_msg varchar)
LANGUAGE sql AS $$
    SELECT pk_maintenance.fn_task_act_all(p_tasks_id, 'COMPLETE', 'CO', p_username)
$$;

CREATE FUNCTION pk_maintenance.sp_tasks_cancel_vld(p_task_id numeric, OUT p_msg varchar)
LANGUAGE sql STABLE AS $$
    SELECT coalesce(pk_maintenance.fn_task_refusal(p_task_id::bigint, 'CANCEL'), 'EXIT_SUCCESS')
$$;

CREATE FUNCTION pk_maintenance.sp_tasks_cancel(p_task_id numeric, p_uname varchar, OUT p_msg varchar)
LANGUAGE sql AS $$
    SELECT pk_maintenance.fn_task_act(p_task_id, 'CANCEL', 'CA', p_uname)
$$;

CREATE FUNCTION pk_maintenance.sp_tasks_cancel_all(p_tasks_id varchar, p_username varchar, OUT p_msg varchar)
LANGUAGE sql AS $$
    SELECT pk_maintenance.fn_task_act_all(p_tasks_id, 'CANCEL', 'CA', p_username)
$$;

-- Priorities are whole numbers from 1 up; finished tasks keep theirs.
CREATE FUNCTION pk_maintenance.sp_taskspriority_change_vld(p_task_id numeric, p_value numeric, OUT p_msg varchar)
LANGUAGE sql STABLE AS $$
    SELECT coalesce(pk_maintenance.fn_task_refusal(p_task_id::bigint, 'PRIORITY'),
                    CASE WHEN p_value IS NULL OR p_value < 1 OR p_value <> trunc(p_value)
                         THEN format('Prioridad no valida: %s', coalesce(CAST(trim_scale(p_value) AS varchar), '(vacia)')) END,
                    'EXIT_SUCCESS')
$$;

CREATE FUNCTION pk_maintenance.sp_taskspriority_change(p_task_id numeric, p_value numeric, p_uname varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
BEGIN
    p_msg := pk_maintenance.sp_taskspriority_change_vld(p_task_id, p_value);
    IF p_msg = 'EXIT_SUCCESS' THEN
        UPDATE TMT_TASKS
           SET TSK_PRIORITY = p_value, TSK_MODIFIED_BY = p_uname, TSK_MODIFIED_ON = LOCALTIMESTAMP(0), TSK_VERSION = TSK_VERSION + 1
         WHERE TSK_ID = p_task_id;
    END IF;
END $$;

CREATE FUNCTION pk_maintenance.sp_taskspriority_change_all(p_tasks_id varchar, p_value numeric, p_username varchar,
                                                           OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_id bigint;
BEGIN
    FOR v_id IN SELECT x FROM pk_maintenance.fn_task_list(p_tasks_id, 'PRIORITY') x LOOP
        p_msg := pk_maintenance.sp_taskspriority_change(v_id, p_value, p_username);
        IF p_msg <> 'EXIT_SUCCESS' THEN
            RAISE EXCEPTION '%', p_msg;
        END IF;
    END LOOP;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- Gives the task to a user (NULL or 0 takes it from its user). The user must exist and may take
-- tasks of the task's type in its owner and depot.
CREATE FUNCTION pk_maintenance.fn_task_give(p_task_id bigint, p_user_id bigint, p_username varchar) RETURNS void
LANGUAGE plpgsql AS $$
DECLARE
    v_refusal varchar;
    v_user_name varchar;
BEGIN
    v_refusal := pk_maintenance.fn_task_refusal(p_task_id, 'USER');
    IF v_refusal IS NOT NULL THEN
        RAISE EXCEPTION '%', v_refusal;
    END IF;
    IF coalesce(p_user_id, 0) <> 0 THEN
        SELECT USR_NAME INTO v_user_name FROM TSC_USERS WHERE USR_ID = p_user_id AND USR_DELETED = 'N';
        IF NOT FOUND THEN
            RAISE EXCEPTION 'El usuario % no existe', p_user_id;
        END IF;
        IF NOT EXISTS (SELECT 1 FROM TMT_TASKS t
                         JOIN TSC_USERS_TASKTYPES ttu ON ttu.TTU_TASKTYPE_ID = t.TSK_TYPE_ID AND ttu.TTU_OWNER_ID = t.TSK_OWNER_ID
                                                      AND ttu.TTU_DEPOT_ID = t.TSK_DEPOT_ID
                        WHERE t.TSK_ID = p_task_id AND ttu.TTU_USER_ID = p_user_id) THEN
            RAISE EXCEPTION 'El usuario % no tiene habilitado el tipo de la tarea %', v_user_name, p_task_id;
        END IF;
    END IF;
    UPDATE TMT_TASKS
       SET TSK_USER_ID = nullif(p_user_id, 0), TSK_MODIFIED_BY = p_username, TSK_MODIFIED_ON = LOCALTIMESTAMP(0),
           TSK_VERSION = TSK_VERSION + 1
     WHERE TSK_ID = p_task_id;
END $$;

CREATE FUNCTION pk_maintenance.sp_usertask_change(p_task_id numeric, p_usertask_id numeric, p_uname varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
BEGIN
    PERFORM pk_maintenance.fn_task_give(p_task_id::bigint, p_usertask_id::bigint, p_uname);
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

CREATE FUNCTION pk_maintenance.sp_usertask_change_all(p_task_ids varchar, p_usertask_is integer, p_username varchar,
                                                      OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_id bigint;
BEGIN
    FOR v_id IN SELECT x FROM pk_maintenance.fn_task_list(p_task_ids, 'USER') x LOOP
        PERFORM pk_maintenance.fn_task_give(v_id, p_usertask_is, p_username);
    END LOOP;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- The assignment screen: the tasks (p_task_id, one id or a list) of the owner and depot go to the
-- user; p_task_types, when given, lists the type codes the tasks must have; p_enable_tasks 'Y'
-- also enables them.
CREATE FUNCTION pk_maintenance.sp_user_task_change(p_owner_id varchar, p_depot_id numeric, p_task_id varchar,
                                                   p_task_types varchar, p_enable_tasks varchar, p_user_id numeric,
                                                   p_uname varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_id bigint;
    v_type varchar;
BEGIN
    FOR v_id IN SELECT x FROM pk_maintenance.fn_task_list(p_task_id, 'USER') x LOOP
        SELECT ttt.TTT_CODE INTO v_type
          FROM TMT_TASKS t LEFT JOIN TMT_TASK_TYPES ttt ON ttt.TTT_ID = t.TSK_TYPE_ID
         WHERE t.TSK_ID = v_id
           AND CAST(t.TSK_OWNER_ID AS varchar) = btrim(coalesce(p_owner_id, CAST(t.TSK_OWNER_ID AS varchar)))
           AND t.TSK_DEPOT_ID = coalesce(p_depot_id, t.TSK_DEPOT_ID);
        IF NOT FOUND THEN
            RAISE EXCEPTION 'La tarea % no es de este propietario y bodega', v_id;
        END IF;
        IF coalesce(btrim(p_task_types), '') <> ''
           AND NOT coalesce(v_type, '') = ANY (SELECT btrim(x) FROM regexp_split_to_table(p_task_types, '[,;]') x) THEN
            RAISE EXCEPTION 'La tarea % es de tipo %, no de %', v_id, v_type, p_task_types;
        END IF;
        PERFORM pk_maintenance.fn_task_give(v_id, p_user_id::bigint, p_uname);
        IF p_enable_tasks = 'Y' AND pk_maintenance.fn_task_refusal(v_id, 'ENABLE') IS NULL THEN
            PERFORM pk_maintenance.fn_task_set_state(v_id, 'AC', p_uname);
        END IF;
    END LOOP;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

CREATE FUNCTION pk_maintenance.sp_task_description_edit(p_task_id numeric, p_description varchar, p_uname varchar,
                                                        OUT p_msg varchar)
LANGUAGE plpgsql AS $$
BEGIN
    p_msg := coalesce(pk_maintenance.fn_task_refusal(p_task_id::bigint, 'EDIT'), 'EXIT_SUCCESS');
    IF p_msg = 'EXIT_SUCCESS' THEN
        UPDATE TMT_TASKS
           SET TSK_DESCRIPTION = p_description, TSK_MODIFIED_BY = p_uname, TSK_MODIFIED_ON = LOCALTIMESTAMP(0),
               TSK_VERSION = TSK_VERSION + 1
         WHERE TSK_ID = p_task_id;
    END IF;
END $$;

-- ------------------------------------------------------------------------------------------
-- Replenishment: PK_REPLENISH. A picking location (TRP_REPLENISH_LOCATIONS) is below its
-- minimum when its stock of the item plus what open replenish tasks bring is under RPL_STOCK_MIN;
-- it is then filled up to RPL_STOCK_MAX from LPNs elsewhere in the depot holding the item
-- unrestricted and unbooked, first to expire first (FEFO) when the item carries an expiry date,
-- else first in first out (FIFO).
-- ------------------------------------------------------------------------------------------

-- What the owner's and depot's picking locations need now: one row per location and source LPN
-- item, with the quantity to bring and whether it takes only part of that LPN item.
CREATE FUNCTION pk_replenish.fn_replenish_needs(p_owner_id bigint, p_depot_id bigint)
RETURNS TABLE (rpl_id bigint, rcp_code varchar, lpi_id bigint, lpn_code varchar, mai_id bigint, mai_sku varchar,
               mai_description varchar, stock_min numeric, stock_max numeric, qty numeric, strategy varchar,
               partial varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_loc record;
    v_src record;
    v_need numeric;
    v_take numeric;
    v_used jsonb := '{}';
BEGIN
    FOR v_loc IN
        SELECT r.RPL_ID, r.RPL_LOCATION_ID, r.RPL_ITEM_ID, r.RPL_STOCK_MIN, r.RPL_STOCK_MAX, rcp.RCP_CODE,
               m.MAI_SKU, m.MAI_DESCRIPTION, m.MAI_EXPIRY_DATE,
               coalesce((SELECT sum(lpi.LPI_QTY) FROM TIN_LPNITEMS lpi JOIN TIN_LPNS lpn ON lpn.LPN_ID = lpi.LPI_LPN_ID
                          WHERE lpn.LPN_LOCATION_TYPE = 'RCP' AND lpn.LPN_LOCATION_ID = r.RPL_LOCATION_ID
                            AND lpi.LPI_ITEM_ID = r.RPL_ITEM_ID AND lpi.LPI_DELETED = 'N' AND lpn.LPN_DELETED = 'N'), 0)
             + coalesce((SELECT sum(trp.TRP_QTY_REQUEST) FROM TRP_REPLENISH_TASKS trp
                           JOIN TMT_TASKS t ON t.TSK_ID = trp.TRP_TASK_ID
                           JOIN TIN_LPNITEMS lpi ON lpi.LPI_ID = trp.TRP_LPNITEM_SRC_ID
                          WHERE trp.TRP_LPN_LOCATION_DST_TYPE = 'RCP' AND trp.TRP_LPN_LOCATION_DST_ID = r.RPL_LOCATION_ID
                            AND lpi.LPI_ITEM_ID = r.RPL_ITEM_ID AND t.TSK_STATE NOT IN ('CO', 'CA')), 0) AS STOCK
          FROM TRP_REPLENISH_LOCATIONS r
          JOIN TLY_RACK_POSITIONS rcp ON rcp.RCP_ID = r.RPL_LOCATION_ID
          JOIN TMT_ITEMS m ON m.MAI_ID = r.RPL_ITEM_ID
         WHERE r.RPL_OWNER_ID = p_owner_id AND r.RPL_DEPOT_ID = p_depot_id AND r.RPL_DELETED = 'N'
         ORDER BY rcp.RCP_CODE, r.RPL_ID
    LOOP
        CONTINUE WHEN v_loc.STOCK >= v_loc.RPL_STOCK_MIN;
        v_need := v_loc.RPL_STOCK_MAX - v_loc.STOCK;
        FOR v_src IN
            SELECT lpi.LPI_ID, lpn.LPN_CODE,
                   lpi.LPI_QTY - lpi.LPI_QTY_BOOKING
                   - coalesce((SELECT sum(trp.TRP_QTY_REQUEST) FROM TRP_REPLENISH_TASKS trp
                                 JOIN TMT_TASKS t ON t.TSK_ID = trp.TRP_TASK_ID
                                WHERE trp.TRP_LPNITEM_SRC_ID = lpi.LPI_ID AND t.TSK_STATE NOT IN ('CO', 'CA')), 0) AS FREE
              FROM TIN_LPNITEMS lpi
              JOIN TIN_LPNS lpn ON lpn.LPN_ID = lpi.LPI_LPN_ID
              JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = lpi.LPI_QA_STATE_ID
             WHERE lpi.LPI_ITEM_ID = v_loc.RPL_ITEM_ID AND lpi.LPI_DELETED = 'N' AND lpn.LPN_DELETED = 'N'
               AND lpn.LPN_OWNER_ID = p_owner_id AND lpn.LPN_DEPOT_ID = p_depot_id AND qs.QST_QA_TYPE_CODE = 'U'
               AND lpn.LPN_LOCATION_ID IS NOT NULL
               AND NOT (lpn.LPN_LOCATION_TYPE = 'RCP' AND lpn.LPN_LOCATION_ID IN
                        (SELECT x.RPL_LOCATION_ID FROM TRP_REPLENISH_LOCATIONS x
                          WHERE x.RPL_ITEM_ID = v_loc.RPL_ITEM_ID AND x.RPL_DELETED = 'N'))
             ORDER BY CASE WHEN v_loc.MAI_EXPIRY_DATE = 'Y' THEN lpi.LPI_EXPIRY_DATE END NULLS LAST,
                      lpi.LPI_INBOUND_DATE NULLS LAST, lpi.LPI_ID
        LOOP
            EXIT WHEN v_need <= 0;
            v_src.FREE := v_src.FREE - coalesce((v_used ->> CAST(v_src.LPI_ID AS text))::numeric, 0);
            CONTINUE WHEN v_src.FREE <= 0;
            v_take := least(v_need, v_src.FREE);
            v_used := v_used || jsonb_build_object(CAST(v_src.LPI_ID AS text),
                                                   coalesce((v_used ->> CAST(v_src.LPI_ID AS text))::numeric, 0) + v_take);
            v_need := v_need - v_take;
            rpl_id := v_loc.RPL_ID;
            rcp_code := v_loc.RCP_CODE;
            lpi_id := v_src.LPI_ID;
            lpn_code := v_src.LPN_CODE;
            mai_id := v_loc.RPL_ITEM_ID;
            mai_sku := v_loc.MAI_SKU;
            mai_description := v_loc.MAI_DESCRIPTION;
            stock_min := v_loc.RPL_STOCK_MIN;
            stock_max := v_loc.RPL_STOCK_MAX;
            qty := v_take;
            strategy := CASE WHEN v_loc.MAI_EXPIRY_DATE = 'Y' THEN 'FEFO' ELSE 'FIFO' END;
            partial := CASE WHEN v_take < v_src.FREE THEN 'Y' ELSE 'N' END;
            RETURN NEXT;
        END LOOP;
    END LOOP;
END $$;

-- Makes one replenish task: bring p_qty of LPN item p_lpi_id to the picking location p_rpl_id.
-- Returns the task.
CREATE FUNCTION pk_replenish.fn_replenish_job(p_rpl_id bigint, p_lpi_id bigint, p_qty numeric, p_username varchar) RETURNS bigint
LANGUAGE plpgsql AS $$
DECLARE
    v_rpl TRP_REPLENISH_LOCATIONS%ROWTYPE;
    v_lpi TIN_LPNITEMS%ROWTYPE;
    v_lpn TIN_LPNS%ROWTYPE;
    v_code varchar;
    v_sku varchar;
    v_free numeric;
    v_dst_lpn bigint;
    v_task_id bigint;
BEGIN
    SELECT * INTO v_rpl FROM TRP_REPLENISH_LOCATIONS WHERE RPL_ID = p_rpl_id AND RPL_DELETED = 'N';
    IF NOT FOUND THEN
        RAISE EXCEPTION 'La ubicacion de resurtido % no existe', p_rpl_id;
    END IF;
    SELECT * INTO v_lpi FROM TIN_LPNITEMS WHERE LPI_ID = p_lpi_id AND LPI_DELETED = 'N' FOR UPDATE;
    IF NOT FOUND THEN
        RAISE EXCEPTION 'La linea de LPN % ya no existe', p_lpi_id;
    END IF;
    SELECT * INTO v_lpn FROM TIN_LPNS WHERE LPN_ID = v_lpi.LPI_LPN_ID;
    v_free := v_lpi.LPI_QTY - v_lpi.LPI_QTY_BOOKING
              - coalesce((SELECT sum(trp.TRP_QTY_REQUEST) FROM TRP_REPLENISH_TASKS trp JOIN TMT_TASKS t ON t.TSK_ID = trp.TRP_TASK_ID
                           WHERE trp.TRP_LPNITEM_SRC_ID = p_lpi_id AND t.TSK_STATE NOT IN ('CO', 'CA')), 0);
    IF p_qty <= 0 OR p_qty > v_free THEN
        RAISE EXCEPTION 'El LPN % ya no tiene % disponibles', v_lpn.LPN_CODE, trim_scale(p_qty);
    END IF;
    SELECT RCP_CODE INTO v_code FROM TLY_RACK_POSITIONS WHERE RCP_ID = v_rpl.RPL_LOCATION_ID;
    SELECT MAI_SKU INTO v_sku FROM TMT_ITEMS WHERE MAI_ID = v_lpi.LPI_ITEM_ID;
    -- The LPN already at the picking location (one holding the item first), if any.
    SELECT lpn.LPN_ID INTO v_dst_lpn
      FROM TIN_LPNS lpn
     WHERE lpn.LPN_LOCATION_TYPE = 'RCP' AND lpn.LPN_LOCATION_ID = v_rpl.RPL_LOCATION_ID AND lpn.LPN_DELETED = 'N'
       AND lpn.LPN_OWNER_ID = v_rpl.RPL_OWNER_ID
     ORDER BY (SELECT count(*) FROM TIN_LPNITEMS x
                WHERE x.LPI_LPN_ID = lpn.LPN_ID AND x.LPI_ITEM_ID = v_lpi.LPI_ITEM_ID AND x.LPI_DELETED = 'N') DESC, lpn.LPN_ID
     LIMIT 1;
    INSERT INTO TMT_TASKS (TSK_NAME, TSK_TYPE_ID, TSK_OWNER_ID, TSK_DEPOT_ID, TSK_PRIORITY, TSK_STATE, TSK_CREATED_BY,
                           TSK_MODIFIED_BY, TSK_DESCRIPTION, TSK_LINES, TSK_QTY, TSK_DOCUMENT, TSK_DATE)
    VALUES ('RL', (SELECT TTT_ID FROM TMT_TASK_TYPES WHERE TTT_CODE = 'RL'), v_rpl.RPL_OWNER_ID, v_rpl.RPL_DEPOT_ID, 1, 'PE',
            p_username, p_username, format('Resurtido %s: %s', v_code, v_sku), 1, p_qty, v_code, LOCALTIMESTAMP(0))
    RETURNING TSK_ID INTO v_task_id;
    INSERT INTO TRP_REPLENISH_TASKS (TRP_OWNER_ID, TRP_DEPOT_ID, TRP_TASK_ID, TRP_LPN_SRC_ID, TRP_LPNITEM_SRC_ID,
                                     TRP_LPN_LOCATION_SRC_TYPE, TRP_LPN_LOCATION_SRC_ID, TRP_LPN_DST_ID,
                                     TRP_LPN_LOCATION_DST_TYPE, TRP_LPN_LOCATION_DST_ID, TRP_QTY_REQUEST, TRP_CREATED_BY)
    VALUES (v_rpl.RPL_OWNER_ID, v_rpl.RPL_DEPOT_ID, v_task_id, v_lpn.LPN_ID, v_lpi.LPI_ID,
            v_lpn.LPN_LOCATION_TYPE, coalesce(v_lpn.LPN_LOCATION_ID, 0), coalesce(v_dst_lpn, 0),
            'RCP', v_rpl.RPL_LOCATION_ID, p_qty, p_username);
    RETURN v_task_id;
END $$;

-- Creates at once the replenish tasks that the owner's and depot's picking locations need.
CREATE FUNCTION pk_replenish.sp_create_replenish_jobs(p_owner_id numeric, p_depot_id numeric, p_username varchar,
                                                      OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_need record;
BEGIN
    FOR v_need IN SELECT * FROM pk_replenish.fn_replenish_needs(p_owner_id::bigint, p_depot_id::bigint) LOOP
        PERFORM pk_replenish.fn_replenish_job(v_need.rpl_id, v_need.lpi_id, v_need.qty, p_username);
    END LOOP;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- The forecast screen: works out the needs again into the user's forecast rows (a row that is
-- still needed keeps its RPF_ID, so rows chosen on another page stay valid) and gives the SQL
-- text of one page of them, sorted by p_sort_expression ("COLUMN ASC|DESC"), with rn, and the
-- number of rows.
CREATE FUNCTION pk_replenish.sp_replenish_process_forecast(p_owner_id numeric, p_depot_id numeric, p_username varchar,
                                                           p_sort_expression varchar, p_skip numeric, p_take numeric,
                                                           OUT p_query_result varchar, OUT p_count_query numeric,
                                                           OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_need record;
    v_keep bigint[] := '{}';
    v_id bigint;
    v_sort text[];
    v_order text := 'RPF_RCP_CODE, RPF_ID';
BEGIN
    p_count_query := 0;
    FOR v_need IN SELECT * FROM pk_replenish.fn_replenish_needs(p_owner_id::bigint, p_depot_id::bigint) LOOP
        UPDATE TRP_REPLENISH_FORECAST
           SET RPF_RCP_CODE = v_need.rcp_code, RPF_LPN_CODE = v_need.lpn_code, RPF_MAI_ID = v_need.mai_id,
               RPF_MAI_SKU = v_need.mai_sku, RPF_MAI_DESCRIPTION = v_need.mai_description,
               RPF_RPL_STOCK_MIN = v_need.stock_min, RPF_RPL_STOCK_MAX = v_need.stock_max, RPF_LPI_QTY = v_need.qty,
               RPF_STR_NAME = v_need.strategy, RPF_RPA_PARTIAL_ALLOCATED = v_need.partial
         WHERE RPF_OWNER_ID = p_owner_id AND RPF_DEPOT_ID = p_depot_id AND RPF_CREATED_BY = p_username
           AND RPF_RPL_ID = v_need.rpl_id AND RPF_LPNITEM_ID = v_need.lpi_id AND NOT (RPF_ID = ANY (v_keep))
        RETURNING RPF_ID INTO v_id;
        IF v_id IS NULL THEN
            INSERT INTO TRP_REPLENISH_FORECAST (RPF_OWNER_ID, RPF_DEPOT_ID, RPF_RPL_ID, RPF_RCP_CODE, RPF_LPNITEM_ID,
                                                RPF_LPN_CODE, RPF_MAI_ID, RPF_MAI_SKU, RPF_MAI_DESCRIPTION,
                                                RPF_RPL_STOCK_MIN, RPF_RPL_STOCK_MAX, RPF_LPI_QTY, RPF_STR_NAME,
                                                RPF_RPA_PARTIAL_ALLOCATED, RPF_CREATED_BY)
            VALUES (p_owner_id, p_depot_id, v_need.rpl_id, v_need.rcp_code, v_need.lpi_id, v_need.lpn_code, v_need.mai_id,
                    v_need.mai_sku, v_need.mai_description, v_need.stock_min, v_need.stock_max, v_need.qty,
                    v_need.strategy, v_need.partial, p_username)
            RETURNING RPF_ID INTO v_id;
        END IF;
        v_keep := v_keep || v_id;
        v_id := NULL;
    END LOOP;
    DELETE FROM TRP_REPLENISH_FORECAST
     WHERE RPF_OWNER_ID = p_owner_id AND RPF_DEPOT_ID = p_depot_id AND RPF_CREATED_BY = p_username
       AND NOT (RPF_ID = ANY (v_keep));
    p_count_query := coalesce(array_length(v_keep, 1), 0);

    v_sort := regexp_match(coalesce(p_sort_expression, ''), '^\s*(\w+)(?:\s+(ASC|DESC))?\s*$', 'i');
    IF v_sort IS NOT NULL AND upper(v_sort[1]) IN ('RPF_ID', 'RPF_RCP_CODE', 'RPF_LPN_CODE', 'RPF_MAI_SKU',
            'RPF_MAI_DESCRIPTION', 'RPF_RPL_STOCK_MIN', 'RPF_RPL_STOCK_MAX', 'RPF_LPI_QTY', 'RPF_STR_NAME',
            'RPF_RPA_PARTIAL_ALLOCATED') THEN
        v_order := upper(v_sort[1]) || ' ' || upper(coalesce(v_sort[2], 'ASC')) || ', RPF_ID';
    END IF;
    p_query_result := format(
        'SELECT RPF_ID, RPF_RCP_CODE, RPF_LPN_CODE, RPF_MAI_SKU, RPF_MAI_DESCRIPTION, RPF_RPL_STOCK_MIN, '
        || 'RPF_RPL_STOCK_MAX, RPF_LPI_QTY, RPF_STR_NAME, RPF_RPA_PARTIAL_ALLOCATED, rn '
        || 'FROM (SELECT f.*, row_number() OVER (ORDER BY %s) AS rn FROM TRP_REPLENISH_FORECAST f '
        || 'WHERE f.RPF_OWNER_ID = %L AND f.RPF_DEPOT_ID = %L AND f.RPF_CREATED_BY = %L) q '
        || 'WHERE rn > %L AND rn <= %L ORDER BY rn',
        v_order, p_owner_id, p_depot_id, p_username, trunc(coalesce(p_skip, 0)),
        trunc(coalesce(p_skip, 0) + coalesce(p_take, 2147483647)));
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- Turns the chosen forecast rows (RPF_IDs, comma list) into replenish tasks; each row becomes one
-- task and leaves the forecast.
CREATE FUNCTION pk_replenish.sp_create_replenish_jobs2(p_rpf_ids varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_id bigint;
    v_rpf TRP_REPLENISH_FORECAST%ROWTYPE;
    v_count int := 0;
BEGIN
    FOR v_id IN SELECT DISTINCT x FROM pk_invt_main.fn_id_list(p_rpf_ids) x ORDER BY 1 LOOP
        SELECT * INTO v_rpf FROM TRP_REPLENISH_FORECAST WHERE RPF_ID = v_id FOR UPDATE;
        IF NOT FOUND THEN
            RAISE EXCEPTION 'La prevision de resurtido % no existe', v_id;
        END IF;
        PERFORM pk_replenish.fn_replenish_job(v_rpf.RPF_RPL_ID, v_rpf.RPF_LPNITEM_ID, v_rpf.RPF_LPI_QTY, v_rpf.RPF_CREATED_BY);
        DELETE FROM TRP_REPLENISH_FORECAST WHERE RPF_ID = v_id;
        v_count := v_count + 1;
    END LOOP;
    IF v_count = 0 THEN
        RAISE EXCEPTION 'No se indicaron registros a confirmar';
    END IF;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- Confirms replenish tasks (TRP_IDs, comma list) as done: the requested quantity goes from the
-- source LPN item into the LPN at the picking location (the task's, else one there, else a new
-- one named after the location), a Replenish movement is written and the task is complete.
CREATE FUNCTION pk_replenish.sp_replenish_task_confirm2(p_trp_ids varchar, p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_id bigint;
    v_trp TRP_REPLENISH_TASKS%ROWTYPE;
    v_state varchar;
    v_src TIN_LPNS%ROWTYPE;
    v_dst TIN_LPNS%ROWTYPE;
    v_item bigint;
    v_code varchar;
    v_dst_lpi bigint;
    v_count int := 0;
BEGIN
    FOR v_id IN SELECT DISTINCT x FROM pk_invt_main.fn_id_list(p_trp_ids) x ORDER BY 1 LOOP
        SELECT * INTO v_trp FROM TRP_REPLENISH_TASKS WHERE TRP_ID = v_id FOR UPDATE;
        IF NOT FOUND THEN
            RAISE EXCEPTION 'La tarea de resurtido % no existe', v_id;
        END IF;
        SELECT coalesce(ts.TST_NAME, t.TSK_STATE) INTO v_state
          FROM TMT_TASKS t LEFT JOIN TMT_TASK_STATES ts ON ts.TST_CODE = t.TSK_STATE
         WHERE t.TSK_ID = v_trp.TRP_TASK_ID AND t.TSK_STATE IN ('CO', 'CA');
        IF FOUND THEN
            RAISE EXCEPTION 'La tarea de resurtido % esta %', v_id, v_state;
        END IF;
        SELECT * INTO v_src FROM TIN_LPNS WHERE LPN_ID = v_trp.TRP_LPN_SRC_ID;
        SELECT LPI_ITEM_ID INTO v_item FROM TIN_LPNITEMS WHERE LPI_ID = v_trp.TRP_LPNITEM_SRC_ID;
        v_dst := NULL;
        SELECT * INTO v_dst FROM TIN_LPNS
         WHERE LPN_ID = v_trp.TRP_LPN_DST_ID AND LPN_DELETED = 'N'
           AND LPN_LOCATION_TYPE = v_trp.TRP_LPN_LOCATION_DST_TYPE AND LPN_LOCATION_ID = v_trp.TRP_LPN_LOCATION_DST_ID;
        IF v_dst.LPN_ID IS NULL THEN
            SELECT lpn.* INTO v_dst FROM TIN_LPNS lpn
             WHERE lpn.LPN_LOCATION_TYPE = v_trp.TRP_LPN_LOCATION_DST_TYPE AND lpn.LPN_LOCATION_ID = v_trp.TRP_LPN_LOCATION_DST_ID
               AND lpn.LPN_DELETED = 'N' AND lpn.LPN_OWNER_ID = v_trp.TRP_OWNER_ID
             ORDER BY (SELECT count(*) FROM TIN_LPNITEMS x
                        WHERE x.LPI_LPN_ID = lpn.LPN_ID AND x.LPI_ITEM_ID = v_item AND x.LPI_DELETED = 'N') DESC, lpn.LPN_ID
             LIMIT 1;
        END IF;
        IF v_dst.LPN_ID IS NULL THEN
            SELECT LOCATION_CODE INTO v_code FROM VLY_LOCATIONS_VO1
             WHERE LOCATION_TYPE = v_trp.TRP_LPN_LOCATION_DST_TYPE AND LOCATION_ID = v_trp.TRP_LPN_LOCATION_DST_ID;
            IF EXISTS (SELECT 1 FROM TIN_LPNS WHERE LPN_OWNER_ID = v_trp.TRP_OWNER_ID AND LPN_DEPOT_ID = v_trp.TRP_DEPOT_ID
                                                AND LPN_CODE = v_code AND LPN_DELETED = 'N') THEN
                v_code := v_code || '-' || v_trp.TRP_ID;
            END IF;
            v_dst.LPN_ID := pk_invt_main.fn_stock_lpn(v_trp.TRP_OWNER_ID, v_trp.TRP_DEPOT_ID, v_code,
                                                      v_trp.TRP_LPN_LOCATION_DST_TYPE, v_trp.TRP_LPN_LOCATION_DST_ID, p_username);
            SELECT * INTO v_dst FROM TIN_LPNS WHERE LPN_ID = v_dst.LPN_ID;
        END IF;
        v_dst_lpi := pk_invt_main.fn_stock_move(v_trp.TRP_LPNITEM_SRC_ID, v_trp.TRP_QTY_REQUEST, v_dst.LPN_ID, p_username);
        PERFORM pk_invt_main.fn_stock_track('RPL', v_dst_lpi, v_trp.TRP_QTY_REQUEST, CAST(v_trp.TRP_TASK_ID AS varchar),
                                            p_username, v_src.LPN_ID, v_src.LPN_LOCATION_TYPE, v_src.LPN_LOCATION_ID,
                                            v_dst.LPN_ID, v_dst.LPN_LOCATION_TYPE, v_dst.LPN_LOCATION_ID,
                                            p_task_id => v_trp.TRP_TASK_ID, p_ref_id => v_trp.TRP_ID);
        UPDATE TRP_REPLENISH_TASKS SET TRP_QTY_CONFIRMED = TRP_QTY_REQUEST, TRP_LPN_DST_ID = v_dst.LPN_ID
         WHERE TRP_ID = v_id;
        PERFORM pk_maintenance.fn_task_set_state(v_trp.TRP_TASK_ID, 'CO', p_username);
        v_count := v_count + 1;
    END LOOP;
    IF v_count = 0 THEN
        RAISE EXCEPTION 'No se indicaron tareas de resurtido';
    END IF;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- ------------------------------------------------------------------------------------------
-- Import wizards: each reads the staging rows of its loader process (loaded by SQL*Loader from the
-- wizard's CSV), applies each valid row on its own, writes a TMT_LOADER_LOG message for each
-- rejected row (ILDRG_LINE = the row's line) and counts the rows read and applied.
-- ------------------------------------------------------------------------------------------

-- Lpn Transfer: a row with a SKU moves LTLD_QTY of it (of lot LTLD_LOT when given) from LPN
-- LTLD_LPN_SRC into LPN LTLD_LPN_DST, made at LTLD_LOCATION_DST when it doesn't exist (Transfer
-- Output and Transfer Input movements); a row without a SKU moves the whole source LPN to
-- LTLD_LOCATION_DST.
CREATE FUNCTION pk_inventory.sp_lpn_transfer_import_wizard(p_process_id numeric, p_username varchar,
                                                           OUT p_msg varchar, OUT p_inserted_rows numeric,
                                                           OUT p_rows_read numeric)
LANGUAGE plpgsql AS $$
DECLARE
    v_row TIN_LPN_TRANSFER_LOADER%ROWTYPE;
    v_src TIN_LPNS%ROWTYPE;
    v_dst TIN_LPNS%ROWTYPE;
    v_loc record;
    v_item_id bigint;
    v_lpi record;
    v_left numeric;
    v_take numeric;
    v_dst_lpi bigint;
    v_doc varchar := CAST(p_process_id AS varchar);
BEGIN
    p_rows_read := 0;
    p_inserted_rows := 0;
    DELETE FROM TMT_LOADER_LOG WHERE ILDRG_PROCESS_ID = p_process_id;
    FOR v_row IN SELECT * FROM TIN_LPN_TRANSFER_LOADER WHERE LTLD_PROCESS_ID = p_process_id ORDER BY LTLD_LINE_IDX LOOP
        p_rows_read := p_rows_read + 1;
        BEGIN
            SELECT * INTO v_src FROM TIN_LPNS
             WHERE LPN_OWNER_ID = v_row.LTLD_OWNER_ID AND LPN_DEPOT_ID = v_row.LTLD_DEPOT_ID
               AND LPN_CODE = btrim(v_row.LTLD_LPN_SRC) AND LPN_DELETED = 'N'
             FOR UPDATE;
            IF NOT FOUND THEN
                RAISE EXCEPTION 'El LPN origen % no existe', coalesce(v_row.LTLD_LPN_SRC, '(vacio)');
            END IF;
            SELECT * INTO v_loc FROM pk_invt_main.fn_location_by_code(v_row.LTLD_DEPOT_ID, v_row.LTLD_LOCATION_DST);
            IF coalesce(btrim(v_row.LTLD_LOCATION_DST), '') <> '' THEN
                IF v_loc.location_id IS NULL THEN
                    RAISE EXCEPTION 'La ubicacion destino % no existe', v_row.LTLD_LOCATION_DST;
                END IF;
            END IF;
            IF coalesce(btrim(v_row.LTLD_SKU), '') = '' THEN
                IF v_loc.location_id IS NULL THEN
                    RAISE EXCEPTION 'Falta la ubicacion destino';
                END IF;
                IF coalesce(nullif(btrim(v_row.LTLD_LPN_DST), ''), v_src.LPN_CODE) <> v_src.LPN_CODE THEN
                    RAISE EXCEPTION 'Sin SKU se traslada el LPN entero: el LPN destino debe ser el mismo';
                END IF;
                IF v_src.LPN_LOCATION_TYPE = v_loc.location_type AND v_src.LPN_LOCATION_ID = v_loc.location_id THEN
                    RAISE EXCEPTION 'El LPN % ya esta en %', v_src.LPN_CODE, v_row.LTLD_LOCATION_DST;
                END IF;
                UPDATE TIN_LPNS
                   SET LPN_LOCATION_TYPE = v_loc.location_type, LPN_LOCATION_ID = v_loc.location_id,
                       LPN_MODIFIED_BY = p_username, LPN_MODIFIED_ON = LOCALTIMESTAMP(0), LPN_VERSION = LPN_VERSION + 1
                 WHERE LPN_ID = v_src.LPN_ID;
                FOR v_lpi IN SELECT LPI_ID, LPI_QTY FROM TIN_LPNITEMS WHERE LPI_LPN_ID = v_src.LPN_ID AND LPI_DELETED = 'N' LOOP
                    PERFORM pk_invt_main.fn_stock_track('OTR', v_lpi.LPI_ID, v_lpi.LPI_QTY, v_doc, p_username,
                                                        v_src.LPN_ID, v_src.LPN_LOCATION_TYPE, v_src.LPN_LOCATION_ID,
                                                        NULL, NULL, NULL);
                    PERFORM pk_invt_main.fn_stock_track('ITR', v_lpi.LPI_ID, v_lpi.LPI_QTY, v_doc, p_username,
                                                        NULL, NULL, NULL,
                                                        v_src.LPN_ID, v_loc.location_type, v_loc.location_id);
                END LOOP;
            ELSE
                SELECT MAI_ID INTO v_item_id FROM TMT_ITEMS
                 WHERE MAI_OWNER_ID = v_row.LTLD_OWNER_ID AND MAI_SKU = btrim(v_row.LTLD_SKU) AND MAI_DELETED = 'N';
                IF NOT FOUND THEN
                    RAISE EXCEPTION 'El SKU % no existe', v_row.LTLD_SKU;
                END IF;
                IF v_row.LTLD_QTY IS NULL OR v_row.LTLD_QTY <= 0 THEN
                    RAISE EXCEPTION 'Cantidad no valida: %', coalesce(CAST(v_row.LTLD_QTY AS varchar), '(vacia)');
                END IF;
                IF coalesce(btrim(v_row.LTLD_LPN_DST), '') = '' OR btrim(v_row.LTLD_LPN_DST) = v_src.LPN_CODE THEN
                    RAISE EXCEPTION 'Falta el LPN destino, distinto del origen';
                END IF;
                SELECT * INTO v_dst FROM TIN_LPNS
                 WHERE LPN_OWNER_ID = v_row.LTLD_OWNER_ID AND LPN_DEPOT_ID = v_row.LTLD_DEPOT_ID
                   AND LPN_CODE = btrim(v_row.LTLD_LPN_DST) AND LPN_DELETED = 'N';
                IF FOUND AND v_loc.location_id IS NOT NULL
                   AND (v_dst.LPN_LOCATION_TYPE IS DISTINCT FROM v_loc.location_type
                        OR v_dst.LPN_LOCATION_ID IS DISTINCT FROM v_loc.location_id) THEN
                    RAISE EXCEPTION 'El LPN destino % esta en otra ubicacion', v_row.LTLD_LPN_DST;
                END IF;
                v_dst.LPN_ID := pk_invt_main.fn_stock_lpn(v_row.LTLD_OWNER_ID, v_row.LTLD_DEPOT_ID, v_row.LTLD_LPN_DST,
                                                          v_loc.location_type, v_loc.location_id, p_username);
                SELECT * INTO v_dst FROM TIN_LPNS WHERE LPN_ID = v_dst.LPN_ID;
                v_left := v_row.LTLD_QTY;
                FOR v_lpi IN SELECT LPI_ID, LPI_QTY - LPI_QTY_BOOKING AS FREE FROM TIN_LPNITEMS
                               WHERE LPI_LPN_ID = v_src.LPN_ID AND LPI_ITEM_ID = v_item_id AND LPI_DELETED = 'N'
                                 AND (coalesce(btrim(v_row.LTLD_LOT), '') = '' OR LPI_LOT = btrim(v_row.LTLD_LOT))
                                 AND LPI_QTY - LPI_QTY_BOOKING > 0
                               ORDER BY LPI_EXPIRY_DATE NULLS LAST, LPI_ID LOOP
                    EXIT WHEN v_left = 0;
                    v_take := least(v_left, v_lpi.FREE);
                    PERFORM pk_invt_main.fn_stock_track('OTR', v_lpi.LPI_ID, v_take, v_doc, p_username,
                                                        v_src.LPN_ID, v_src.LPN_LOCATION_TYPE, v_src.LPN_LOCATION_ID,
                                                        NULL, NULL, NULL);
                    v_dst_lpi := pk_invt_main.fn_stock_move(v_lpi.LPI_ID, v_take, v_dst.LPN_ID, p_username);
                    PERFORM pk_invt_main.fn_stock_track('ITR', v_dst_lpi, v_take, v_doc, p_username,
                                                        NULL, NULL, NULL,
                                                        v_dst.LPN_ID, v_dst.LPN_LOCATION_TYPE, v_dst.LPN_LOCATION_ID);
                    v_left := v_left - v_take;
                END LOOP;
                IF v_left > 0 THEN
                    RAISE EXCEPTION 'El LPN % no tiene % disponibles del SKU %', v_src.LPN_CODE, trim_scale(v_row.LTLD_QTY),
                                    v_row.LTLD_SKU;
                END IF;
            END IF;
            p_inserted_rows := p_inserted_rows + 1;
        EXCEPTION WHEN OTHERS THEN
            PERFORM pk_invt_main.fn_loader_log(p_process_id::bigint, v_row.LTLD_LINE_IDX, SQLERRM, p_username);
        END;
    END LOOP;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- The model maps a second entry point with the same parameters; it does the same import.
CREATE FUNCTION pk_inventory.sp_lpn_transfer_import_wizard1(p_process_id numeric, p_username varchar,
                                                            OUT p_msg varchar, OUT p_inserted_rows numeric,
                                                            OUT p_rows_read numeric)
LANGUAGE sql AS $$
    SELECT * FROM pk_inventory.sp_lpn_transfer_import_wizard(p_process_id, p_username)
$$;

-- Lpn Relocate: each row moves LPN LRLD_LPN_CODE to location LRLD_LOCATION (a Relocate movement
-- per item on it).
CREATE FUNCTION pk_invt_main.sp_lpn_relocate_import_wizard(p_process_id numeric, p_username varchar,
                                                           OUT p_msg varchar, OUT p_inserted_rows numeric,
                                                           OUT p_rows_read numeric)
LANGUAGE plpgsql AS $$
DECLARE
    v_row TIN_LPN_RELOCATE_LOADER%ROWTYPE;
    v_lpn TIN_LPNS%ROWTYPE;
    v_loc record;
    v_lpi record;
BEGIN
    p_rows_read := 0;
    p_inserted_rows := 0;
    DELETE FROM TMT_LOADER_LOG WHERE ILDRG_PROCESS_ID = p_process_id;
    FOR v_row IN SELECT * FROM TIN_LPN_RELOCATE_LOADER WHERE LRLD_PROCESS_ID = p_process_id ORDER BY LRLD_LINE_IDX LOOP
        p_rows_read := p_rows_read + 1;
        BEGIN
            SELECT * INTO v_lpn FROM TIN_LPNS
             WHERE LPN_OWNER_ID = v_row.LRLD_OWNER_ID AND LPN_DEPOT_ID = v_row.LRLD_DEPOT_ID
               AND LPN_CODE = btrim(v_row.LRLD_LPN_CODE) AND LPN_DELETED = 'N'
             FOR UPDATE;
            IF NOT FOUND THEN
                RAISE EXCEPTION 'El LPN % no existe', coalesce(v_row.LRLD_LPN_CODE, '(vacio)');
            END IF;
            SELECT * INTO v_loc FROM pk_invt_main.fn_location_by_code(v_row.LRLD_DEPOT_ID, v_row.LRLD_LOCATION);
            IF v_loc.location_id IS NULL THEN
                RAISE EXCEPTION 'La ubicacion % no existe', coalesce(v_row.LRLD_LOCATION, '(vacia)');
            END IF;
            IF v_lpn.LPN_LOCATION_TYPE = v_loc.location_type AND v_lpn.LPN_LOCATION_ID = v_loc.location_id THEN
                RAISE EXCEPTION 'El LPN % ya esta en %', v_lpn.LPN_CODE, v_row.LRLD_LOCATION;
            END IF;
            UPDATE TIN_LPNS
               SET LPN_LOCATION_TYPE = v_loc.location_type, LPN_LOCATION_ID = v_loc.location_id,
                   LPN_MODIFIED_BY = p_username, LPN_MODIFIED_ON = LOCALTIMESTAMP(0), LPN_VERSION = LPN_VERSION + 1
             WHERE LPN_ID = v_lpn.LPN_ID;
            FOR v_lpi IN SELECT LPI_ID, LPI_QTY FROM TIN_LPNITEMS WHERE LPI_LPN_ID = v_lpn.LPN_ID AND LPI_DELETED = 'N' LOOP
                PERFORM pk_invt_main.fn_stock_track('RLC', v_lpi.LPI_ID, v_lpi.LPI_QTY, CAST(p_process_id AS varchar), p_username,
                                                    v_lpn.LPN_ID, v_lpn.LPN_LOCATION_TYPE, v_lpn.LPN_LOCATION_ID,
                                                    v_lpn.LPN_ID, v_loc.location_type, v_loc.location_id);
            END LOOP;
            p_inserted_rows := p_inserted_rows + 1;
        EXCEPTION WHEN OTHERS THEN
            PERFORM pk_invt_main.fn_loader_log(p_process_id::bigint, v_row.LRLD_LINE_IDX, SQLERRM, p_username);
        END;
    END LOOP;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- Lpn Settings: each row becomes a line of the open setting p_lpnsetting_id. LSLD_QTY is the
-- quantity the LPN must hold of the item (with that lot, serial and quality state, given by code
-- or name; blank takes the item's default): before = what it holds now, after = LSLD_QTY. A new
-- LPN needs its location.
CREATE FUNCTION pk_invt_main.sp_lpn_setting_import_wizard(p_loader_process_id numeric, p_lpnsetting_id numeric,
                                                          p_username varchar, OUT p_msg varchar,
                                                          OUT p_inserted_rows numeric, OUT p_rows_read numeric)
LANGUAGE plpgsql AS $$
DECLARE
    v_lst TIN_LPN_SETTINGS%ROWTYPE;
    v_row TIN_LPN_SETTINGS_LOADER%ROWTYPE;
    v_lpn TIN_LPNS%ROWTYPE;
    v_loc record;
    v_item TMT_ITEMS%ROWTYPE;
    v_qa TMT_QUALITY_STATES%ROWTYPE;
    v_lpi TIN_LPNITEMS%ROWTYPE;
    v_expiry timestamp(0);
    v_created timestamp(0);
    v_uom bigint;
    v_before numeric;
    v_location_code varchar;
BEGIN
    p_rows_read := 0;
    p_inserted_rows := 0;
    v_lst := pk_invt_main.fn_setting_open(p_lpnsetting_id::bigint);
    DELETE FROM TMT_LOADER_LOG WHERE ILDRG_PROCESS_ID = p_loader_process_id;
    FOR v_row IN SELECT * FROM TIN_LPN_SETTINGS_LOADER WHERE LSLD_PROCESS_ID = p_loader_process_id ORDER BY LSLD_LINE_IDX LOOP
        p_rows_read := p_rows_read + 1;
        BEGIN
            SELECT * INTO v_item FROM TMT_ITEMS
             WHERE MAI_OWNER_ID = v_lst.LST_OWNER_ID AND MAI_SKU = btrim(v_row.LSLD_ITEM_SKU) AND MAI_DELETED = 'N';
            IF NOT FOUND THEN
                RAISE EXCEPTION 'El SKU % no existe', coalesce(v_row.LSLD_ITEM_SKU, '(vacio)');
            END IF;
            IF v_row.LSLD_QTY IS NULL OR v_row.LSLD_QTY < 0 THEN
                RAISE EXCEPTION 'Cantidad no valida: %', coalesce(CAST(v_row.LSLD_QTY AS varchar), '(vacia)');
            END IF;
            IF coalesce(btrim(v_row.LSLD_ITEM_QA_STATE), '') = '' THEN
                SELECT * INTO v_qa FROM TMT_QUALITY_STATES WHERE QST_ID = v_item.MAI_QA_STATE_DEFAULT;
            ELSE
                SELECT * INTO v_qa FROM TMT_QUALITY_STATES
                 WHERE QST_OWNER_ID = v_lst.LST_OWNER_ID AND QST_DELETED = 'N'
                   AND (upper(QST_CODE) = upper(btrim(v_row.LSLD_ITEM_QA_STATE)) OR upper(QST_NAME) = upper(btrim(v_row.LSLD_ITEM_QA_STATE)))
                 ORDER BY QST_ID LIMIT 1;
                IF NOT FOUND THEN
                    RAISE EXCEPTION 'El estado de calidad % no existe', v_row.LSLD_ITEM_QA_STATE;
                END IF;
            END IF;
            v_expiry := pk_invt_main.fn_text_date(v_row.LSLD_ITEM_EXPIRY_DATE);
            v_created := pk_invt_main.fn_text_date(v_row.LSLD_ITEM_CREATED_DATE);
            SELECT * INTO v_loc FROM pk_invt_main.fn_location_by_code(v_lst.LST_DEPOT_ID, v_row.LSLD_LOCATION);
            IF coalesce(btrim(v_row.LSLD_LOCATION), '') <> '' THEN
                IF v_loc.location_id IS NULL THEN
                    RAISE EXCEPTION 'La ubicacion % no existe', v_row.LSLD_LOCATION;
                END IF;
            END IF;
            IF coalesce(btrim(v_row.LSLD_LPN_CODE), '') = '' THEN
                RAISE EXCEPTION 'Falta el codigo del LPN';
            END IF;
            v_lpi := NULL;
            SELECT * INTO v_lpn FROM TIN_LPNS
             WHERE LPN_OWNER_ID = v_lst.LST_OWNER_ID AND LPN_DEPOT_ID = v_lst.LST_DEPOT_ID
               AND LPN_CODE = btrim(v_row.LSLD_LPN_CODE) AND LPN_DELETED = 'N';
            IF FOUND THEN
                IF v_loc.location_id IS NOT NULL AND (v_lpn.LPN_LOCATION_TYPE IS DISTINCT FROM v_loc.location_type
                                                      OR v_lpn.LPN_LOCATION_ID IS DISTINCT FROM v_loc.location_id) THEN
                    RAISE EXCEPTION 'El LPN % no esta en la ubicacion %', v_lpn.LPN_CODE, v_row.LSLD_LOCATION;
                END IF;
                SELECT * INTO v_lpi FROM TIN_LPNITEMS
                 WHERE LPI_LPN_ID = v_lpn.LPN_ID AND LPI_ITEM_ID = v_item.MAI_ID AND LPI_QA_STATE_ID = v_qa.QST_ID
                   AND coalesce(LPI_LOT, '') = coalesce(btrim(v_row.LSLD_ITEM_LOT), '')
                   AND coalesce(LPI_SERIAL, '') = coalesce(btrim(v_row.LSLD_ITEM_SERIAL), '') AND LPI_DELETED = 'N'
                 ORDER BY LPI_ID LIMIT 1;
                SELECT v_lpn.LPN_LOCATION_TYPE AS location_type, v_lpn.LPN_LOCATION_ID AS location_id INTO v_loc;
            ELSIF v_loc.location_id IS NULL THEN
                RAISE EXCEPTION 'El LPN % no existe: indique su ubicacion', v_row.LSLD_LPN_CODE;
            ELSE
                v_lpn := NULL;
            END IF;
            IF v_lpi.LPI_ID IS NOT NULL AND EXISTS (SELECT 1 FROM TIN_LPN_SETTINGSLINES
                                                     WHERE LSL_LPNSETTING_ID = v_lst.LST_ID AND LSL_LPNITEM_ID = v_lpi.LPI_ID
                                                       AND LSL_DELETED = 'N') THEN
                RAISE EXCEPTION 'El ajuste ya tiene una linea para esta existencia del LPN %', v_row.LSLD_LPN_CODE;
            END IF;
            SELECT LOCATION_CODE INTO v_location_code FROM VLY_LOCATIONS_VO1
             WHERE LOCATION_TYPE = v_loc.location_type AND LOCATION_ID = v_loc.location_id;
            v_uom := coalesce(v_lpi.LPI_UOM_ID, v_item.MAI_UOM_HANDLING_ID);
            v_before := coalesce(v_lpi.LPI_QTY, 0);
            INSERT INTO TIN_LPN_SETTINGSLINES (LSL_LPNSETTING_ID, LSL_LPNITEM_ID, LSL_LOCATION_TYPE, LSL_LOCATION_ID, LSL_LOCATION,
                                               LSL_LPN_ID, LSL_LPN_CODE, LSL_ITEM_ID, LSL_ITEM_SKU, LSL_ITEM_DESCRIPTION,
                                               LSL_ITEM_PRICE, LSL_ITEM_QA_STATE_ID, LSL_ITEM_QA_STATE_NAME, LSL_ITEM_LOT,
                                               LSL_ITEM_EXPIRY_DATE, LSL_ITEM_CREATED_DATE, LSL_ITEM_SERIAL, LSL_QTY_BEFORE,
                                               LSL_QTY, LSL_QTY_AFTER, LSL_UOM_ID, LSL_UOM_DESCRIPTION, LSL_PRICE, LSL_TAXES,
                                               LSL_PRICETAX, LSL_CREATED_BY, LSL_MODIFIED_BY, LSL_PACKAGING, LSL_ITEM_WEIGHT)
            VALUES (v_lst.LST_ID, v_lpi.LPI_ID, v_loc.location_type, v_loc.location_id, v_location_code,
                    v_lpn.LPN_ID, coalesce(v_lpn.LPN_CODE, btrim(v_row.LSLD_LPN_CODE)), v_item.MAI_ID, v_item.MAI_SKU,
                    v_item.MAI_DESCRIPTION, v_item.MAI_PRICE, v_qa.QST_ID, v_qa.QST_NAME,
                    coalesce(v_lpi.LPI_LOT, nullif(btrim(v_row.LSLD_ITEM_LOT), '')),
                    coalesce(v_lpi.LPI_EXPIRY_DATE, v_expiry), coalesce(v_lpi.LPI_CREATED_DATE, v_created),
                    coalesce(v_lpi.LPI_SERIAL, nullif(btrim(v_row.LSLD_ITEM_SERIAL), '')),
                    v_before, v_row.LSLD_QTY - v_before, v_row.LSLD_QTY,
                    v_uom, (SELECT UOM_DESCRIPTION FROM TIN_UOMS WHERE UOM_ID = v_uom),
                    (v_row.LSLD_QTY - v_before) * v_item.MAI_PRICE, v_item.MAI_TAXES,
                    round((v_row.LSLD_QTY - v_before) * v_item.MAI_PRICE * (1 + v_item.MAI_TAXES / 100), 2),
                    p_username, p_username, v_item.MAI_PACKAGING, v_lpi.LPI_WEIGHT);
            p_inserted_rows := p_inserted_rows + 1;
        EXCEPTION WHEN OTHERS THEN
            PERFORM pk_invt_main.fn_loader_log(p_loader_process_id::bigint, v_row.LSLD_LINE_IDX, SQLERRM, p_username);
        END;
    END LOOP;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- Item Pricing: each row gives item IPL_ITEM_SKU the new price IPL_NEW_VALUE in the open pricing
-- batch p_itempricing_id (a line the item already has there takes the new value).
CREATE FUNCTION pk_invt_main.sp_item_pricing_import_wizard(p_loader_process_id integer, p_itempricing_id integer,
                                                           p_username varchar, OUT p_msg varchar,
                                                           OUT p_inserted_rows numeric, OUT p_rows_read numeric)
LANGUAGE plpgsql AS $$
DECLARE
    v_itpr TMT_ITEM_PRICING%ROWTYPE;
    v_row TMT_ITEM_PRICING_LOADER%ROWTYPE;
    v_item TMT_ITEMS%ROWTYPE;
BEGIN
    p_rows_read := 0;
    p_inserted_rows := 0;
    v_itpr := pk_invt_main.fn_pricing_open(p_itempricing_id);
    DELETE FROM TMT_LOADER_LOG WHERE ILDRG_PROCESS_ID = p_loader_process_id;
    FOR v_row IN SELECT * FROM TMT_ITEM_PRICING_LOADER WHERE IPL_PROCESS_ID = p_loader_process_id ORDER BY LSLD_LINE_IDX LOOP
        p_rows_read := p_rows_read + 1;
        BEGIN
            SELECT * INTO v_item FROM TMT_ITEMS
             WHERE MAI_OWNER_ID = v_itpr.ITPR_OWNER_ID AND MAI_SKU = btrim(v_row.IPL_ITEM_SKU) AND MAI_DELETED = 'N';
            IF NOT FOUND THEN
                RAISE EXCEPTION 'El SKU % no existe', coalesce(v_row.IPL_ITEM_SKU, '(vacio)');
            END IF;
            IF v_row.IPL_NEW_VALUE IS NULL OR v_row.IPL_NEW_VALUE < 0 THEN
                RAISE EXCEPTION 'Precio no valido: %', coalesce(CAST(v_row.IPL_NEW_VALUE AS varchar), '(vacio)');
            END IF;
            UPDATE TMT_ITEM_PRICING_LINES
               SET ITPL_NEW_VALUE = v_row.IPL_NEW_VALUE, ITPL_PREVIOUS_VALUE = v_item.MAI_PRICE,
                   ITPL_MODIFIED_BY = p_username, ITPL_MODIFIED_ON = LOCALTIMESTAMP(0), ITPL_VERSION = ITPL_VERSION + 1
             WHERE ITPL_PRICING_ID = v_itpr.ITPR_ID AND ITPL_ITEM_ID = v_item.MAI_ID AND ITPL_DELETED = 'N';
            IF NOT FOUND THEN
                INSERT INTO TMT_ITEM_PRICING_LINES (ITPL_PRICING_ID, ITPL_ITEM_ID, ITPL_PREVIOUS_VALUE, ITPL_NEW_VALUE,
                                                    ITPL_CREATED_BY, ITPL_MODIFIED_BY)
                VALUES (v_itpr.ITPR_ID, v_item.MAI_ID, v_item.MAI_PRICE, v_row.IPL_NEW_VALUE, p_username, p_username);
            END IF;
            p_inserted_rows := p_inserted_rows + 1;
        EXCEPTION WHEN OTHERS THEN
            PERFORM pk_invt_main.fn_loader_log(p_loader_process_id, v_row.LSLD_LINE_IDX, SQLERRM, p_username);
        END;
    END LOOP;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- Replenish Labels: each row makes rack position RPLD_LOCATION a picking location of item
-- RPLD_SKU with the stock limits RPLD_STOCK_MIN and RPLD_STOCK_MAX (a location already set for
-- the item takes the new limits).
CREATE FUNCTION pk_replenish.sp_replenish_loc_import_wizard(p_process_id numeric, p_username varchar,
                                                            OUT p_msg varchar, OUT p_inserted_rows numeric,
                                                            OUT p_rows_read numeric)
LANGUAGE plpgsql AS $$
DECLARE
    v_row TRP_REPLENISH_LOC_LOADER%ROWTYPE;
    v_loc record;
    v_item_id bigint;
BEGIN
    p_rows_read := 0;
    p_inserted_rows := 0;
    DELETE FROM TMT_LOADER_LOG WHERE ILDRG_PROCESS_ID = p_process_id;
    FOR v_row IN SELECT * FROM TRP_REPLENISH_LOC_LOADER WHERE RPLD_PROCESS_ID = p_process_id ORDER BY RPLD_LINE_IDX LOOP
        p_rows_read := p_rows_read + 1;
        BEGIN
            SELECT * INTO v_loc FROM pk_invt_main.fn_location_by_code(v_row.RPLD_DEPOT_ID, v_row.RPLD_LOCATION);
            IF v_loc.location_id IS NULL OR v_loc.location_type <> 'RCP' THEN
                RAISE EXCEPTION 'La posicion % no existe', coalesce(v_row.RPLD_LOCATION, '(vacia)');
            END IF;
            SELECT MAI_ID INTO v_item_id FROM TMT_ITEMS
             WHERE MAI_OWNER_ID = v_row.RPLD_OWNER_ID AND MAI_SKU = btrim(v_row.RPLD_SKU) AND MAI_DELETED = 'N';
            IF NOT FOUND THEN
                RAISE EXCEPTION 'El SKU % no existe', coalesce(v_row.RPLD_SKU, '(vacio)');
            END IF;
            IF v_row.RPLD_STOCK_MIN IS NULL OR v_row.RPLD_STOCK_MAX IS NULL OR v_row.RPLD_STOCK_MIN < 0
               OR v_row.RPLD_STOCK_MIN > v_row.RPLD_STOCK_MAX THEN
                RAISE EXCEPTION 'Stock minimo y maximo no validos: % / %', coalesce(CAST(v_row.RPLD_STOCK_MIN AS varchar), '(vacio)'),
                                coalesce(CAST(v_row.RPLD_STOCK_MAX AS varchar), '(vacio)');
            END IF;
            INSERT INTO TRP_REPLENISH_LOCATIONS (RPL_OWNER_ID, RPL_DEPOT_ID, RPL_LOCATION_ID, RPL_ITEM_ID, RPL_STOCK_MIN,
                                                 RPL_STOCK_MAX, RPL_CREATED_BY, RPL_MODIFIED_BY)
            VALUES (v_row.RPLD_OWNER_ID, v_row.RPLD_DEPOT_ID, v_loc.location_id, v_item_id, v_row.RPLD_STOCK_MIN,
                    v_row.RPLD_STOCK_MAX, p_username, p_username)
            ON CONFLICT (RPL_LOCATION_ID, RPL_ITEM_ID) DO UPDATE
               SET RPL_OWNER_ID = EXCLUDED.RPL_OWNER_ID, RPL_DEPOT_ID = EXCLUDED.RPL_DEPOT_ID,
                   RPL_STOCK_MIN = EXCLUDED.RPL_STOCK_MIN, RPL_STOCK_MAX = EXCLUDED.RPL_STOCK_MAX, RPL_DELETED = 'N',
                   RPL_MODIFIED_BY = p_username, RPL_MODIFIED_ON = LOCALTIMESTAMP(0);
            p_inserted_rows := p_inserted_rows + 1;
        EXCEPTION WHEN OTHERS THEN
            PERFORM pk_invt_main.fn_loader_log(p_process_id::bigint, v_row.RPLD_LINE_IDX, SQLERRM, p_username);
        END;
    END LOOP;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;
