-- Stands in for the Oracle packages PK_INVT_MAIN (its LPN-item part) and PK_PRINT_DPL: what the LPN
-- screens call on the server, as PL/pgSQL functions (package PK_X is schema pk_x, procedure
-- PK_X.SP_Y is function pk_x.sp_y, OUT parameters come back as the columns of the result row).
--   stock query and stock at a date ......... sp_rpt_lpnitems, sp_rpt_lpnitems_history
--   changes to LPN items ..................... sp_tin_lpnitems_update, sp_tin_lpnitems_update_all,
--                                              sp_edit_quality_state2, sp_tin_lpn_items_fields_update
--   movements (tracking) ..................... sp_tin_tracking_lpns_vo1
--   LPN-item labels in DPL (Datamax) ......... pk_print_dpl.fn_get_lpnitem_labels
-- Procedures with p_msg give 'EXIT_SUCCESS' or the error text; on an error nothing is changed.
--
-- Quantities: TIN_LPNITEMS.LPI_QTY is in the item's unit LPI_UOM_ID. The screens show it in units
-- of the item's handling unit (MAI_UOM_HANDLING_ID): LPI_EACH_QTY = LPI_QTY times MAI_PACKAGING when
-- the LPN item is kept in the packing unit (MAI_UOM_PACKING_ID), else LPI_QTY.
--
-- Movements (TIN_TRACKING_LPNS), as written and read here: TRL_QTY (> 0, in TRL_UOM_ID) leaves the
-- source LPN (TRL_SRC_LPN_ID, at TRL_SRC_LOCATION_*) and enters the destination LPN (TRL_DST_LPN_ID,
-- at TRL_DST_LOCATION_*), with the lot, serial, expiry and quality state of the row; a row without
-- either takes TRL_LPN_ID in the direction of its reason (TMT_REASONS.RSN_DIRECTION I in, O out).
-- A change of quality state, lot or serial of stock is an output setting (OST) of the old stock
-- and an input setting (IST) of the new, so the stock of any day is the sum of the movements up to
-- that day.

-- ------------------------------------------------------------------------------------------
-- Helpers of this file
-- ------------------------------------------------------------------------------------------

-- The ORDER BY item of a sort expression "COLUMN", "COLUMN ASC" or "COLUMN DESC" whose column is
-- one of p_columns (upper case), qualified with p_alias; NULL (the caller's default order) when no
-- sort is given or the sort is by RN, the row number that the default order gives. Any other text
-- is refused.
CREATE FUNCTION pk_invt_main.lpn_sort_clause(p_sort varchar, p_columns text[], p_alias text)
RETURNS text
LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
    v_match text[];
BEGIN
    IF p_sort IS NULL OR btrim(p_sort) = '' THEN
        RETURN NULL;
    END IF;
    v_match := regexp_match(btrim(p_sort), '^([A-Za-z_][A-Za-z0-9_]*)(\s+(asc|desc))?$', 'i');
    IF v_match IS NOT NULL AND upper(v_match[1]) = 'RN' THEN
        RETURN NULL;
    END IF;
    IF v_match IS NULL OR NOT (upper(v_match[1]) = ANY (p_columns)) THEN
        RAISE EXCEPTION 'Orden no valido: %', p_sort;
    END IF;
    RETURN p_alias || '.' || lower(v_match[1]) || ' ' || coalesce(lower(v_match[3]), 'asc');
END $$;

-- Writes one movement of p_qty (in the LPN item's unit) of LPN item p_lpi_id as a setting: out of
-- the LPN (OST) with the stock data given, or into it (IST).
CREATE FUNCTION pk_invt_main.lpn_track_setting(p_lpi_id bigint, p_out boolean, p_qty numeric,
                                               p_qa_state_id bigint, p_lot varchar, p_serial varchar,
                                               p_expiry timestamp, p_notes varchar, p_username varchar)
RETURNS void
LANGUAGE sql AS $$
    INSERT INTO TIN_TRACKING_LPNS (TRL_OWNER_ID, TRL_DEPOT_ID, TRL_DATE_TRACKING, TRL_REASON, TRL_LPN_ID,
                                   TRL_LPNITEM_ID, TRL_ITEM_ID, TRL_LOT, TRL_SERIAL, TRL_EXPIRY_DATE, TRL_QTY,
                                   TRL_UOM_ID, TRL_QUALITY_STATE_ID,
                                   TRL_SRC_LPN_ID, TRL_SRC_LOCATION_TYPE, TRL_SRC_LOCATION_ID,
                                   TRL_DST_LPN_ID, TRL_DST_LOCATION_TYPE, TRL_DST_LOCATION_ID,
                                   TRL_PRICE, TRL_PRICETAX, TRL_NOTES, TRL_CREATED_BY)
    SELECT lpn.LPN_OWNER_ID, lpn.LPN_DEPOT_ID, LOCALTIMESTAMP(0), CASE WHEN p_out THEN 'OST' ELSE 'IST' END,
           lpn.LPN_ID, lpi.LPI_ID, lpi.LPI_ITEM_ID, p_lot, p_serial, p_expiry, p_qty, lpi.LPI_UOM_ID, p_qa_state_id,
           CASE WHEN p_out THEN lpn.LPN_ID END, CASE WHEN p_out THEN lpn.LPN_LOCATION_TYPE END,
           CASE WHEN p_out THEN lpn.LPN_LOCATION_ID END,
           CASE WHEN NOT p_out THEN lpn.LPN_ID END, CASE WHEN NOT p_out THEN lpn.LPN_LOCATION_TYPE END,
           CASE WHEN NOT p_out THEN lpn.LPN_LOCATION_ID END,
           m.MAI_PRICE, round(m.MAI_PRICE * (1 + m.MAI_TAXES / 100), 2), p_notes, p_username
      FROM TIN_LPNITEMS lpi
      JOIN TIN_LPNS lpn ON lpn.LPN_ID = lpi.LPI_LPN_ID
      JOIN TMT_ITEMS m ON m.MAI_ID = lpi.LPI_ITEM_ID
     WHERE lpi.LPI_ID = p_lpi_id
$$;

-- The ids of a comma list ("5,7, 12"); blank entries are skipped, anything else than a number is
-- refused.
CREATE FUNCTION pk_invt_main.lpn_id_list(p_list varchar)
RETURNS bigint[]
LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
    v_ids bigint[] := '{}';
    v_key text;
BEGIN
    FOREACH v_key IN ARRAY string_to_array(coalesce(p_list, ''), ',') LOOP
        v_key := btrim(v_key);
        CONTINUE WHEN v_key = '';
        IF v_key !~ '^[0-9]{1,18}$' THEN
            RAISE EXCEPTION 'Lista de codigos no valida: %', p_list;
        END IF;
        v_ids := v_ids || v_key::bigint;
    END LOOP;
    RETURN v_ids;
END $$;

-- The filter " AND upper(p_column) = upper('<code>')" of a code typed in a box (the whole code, in
-- any case); none when the box is blank.
CREATE FUNCTION pk_invt_main.lpn_code_filter(p_column text, p_code varchar)
RETURNS text
LANGUAGE sql IMMUTABLE AS $$
    SELECT CASE WHEN btrim(p_code) <> '' THEN format(' AND upper(%s) = upper(%L)', p_column, btrim(p_code)) ELSE '' END
$$;

-- The time of a date typed in a masked box, 'dd/MM/yyyy HH:mm' or 'dd/MM/yyyy'; with p_end the end
-- of that minute or day (the first time after it).
CREATE FUNCTION pk_invt_main.lpn_masked_date(p_text varchar, p_end boolean)
RETURNS timestamp
LANGUAGE plpgsql STABLE AS $$
DECLARE
    v_text text := btrim(p_text);
BEGIN
    IF v_text ~ '^[0-9]{2}/[0-9]{2}/[0-9]{4}$' THEN
        RETURN to_date(v_text, 'DD/MM/YYYY') + CASE WHEN p_end THEN 1 ELSE 0 END;
    ELSIF v_text ~ '^[0-9]{2}/[0-9]{2}/[0-9]{4} +[0-9]{2}:[0-9]{2}$' THEN
        RETURN CAST(to_timestamp(v_text, 'DD/MM/YYYY HH24:MI') AS timestamp)
               + CASE WHEN p_end THEN interval '1 minute' ELSE interval '0' END;
    END IF;
    RAISE EXCEPTION 'Fecha no valida: %', p_text;
END $$;

-- ------------------------------------------------------------------------------------------
-- PK_INVT_MAIN.SP_RPT_LPNITEMS: the LPN-item stock screen (QueryLpniItemsForm_Mod)
-- ------------------------------------------------------------------------------------------
-- Gives in p_query_result the SELECT of one page of the stock of owner and depot: the LPN items
-- with quantity matching the filters (LPN code, SKU, SKU2, lot, serial, location: the whole code,
-- in any case; description: a part of it; quality state and item: by id; blank = any), sorted by
-- p_sort_expression ("COLUMN [ASC|DESC]" of the result; default LPN_CODE), rows p_skip + 1 to
-- p_skip + p_take (every row when p_take is empty), RN numbering the rows in that order; and in
-- p_count_query the number of rows of the whole query. The filter values stand in the text as
-- quoted literals.
CREATE FUNCTION pk_invt_main.sp_rpt_lpnitems(
    p_lpn_owner_id numeric, p_lpn_depot_id numeric, OUT p_query_result varchar, OUT p_count_query numeric,
    p_sort_expression varchar, p_skip numeric, p_take numeric, p_lpn_code varchar, p_mai_sku varchar,
    p_mai_sku2 varchar, p_mai_description varchar, p_lpi_qa_state_id numeric, p_lpi_lot varchar,
    p_lpi_serial varchar, p_mai_id numeric, p_location varchar)
LANGUAGE plpgsql STABLE AS $$
DECLARE
    c_columns CONSTANT text[] := ARRAY['LPN_ID', 'LPI_ID', 'QST_ID', 'LPN_LOCATION_ID', 'LPN_LOCATION_TYPE', 'MAI_ID',
        'UOM_ID', 'LPN_CODE', 'LPN_LOCATION', 'PKA_CODE', 'MAI_SKU', 'MAI_SKU2', 'MAI_DESCRIPTION', 'ITT_DESCRIPTION',
        'ITC_NAME', 'MAI_PRICE', 'LPI_EACH_QTY', 'LPI_PACKING_QTY', 'LPI_QTY_BOOKING', 'LPI_QTY_AVAILABLE', 'UOM_CODE',
        'MAI_PACKAGING', 'QST_NAME', 'LPI_LOT', 'LPI_CREATED_DATE', 'LPI_EXPIRY_DATE', 'LPI_WEIGHT', 'LPI_SERIAL',
        'LPI_INBOUND_DATE'];
    v_base text;
    v_order text;
    v_skip bigint := greatest(coalesce(trunc(p_skip), 0), 0);
    v_page text := '';
BEGIN
    v_base := 'SELECT lpn.LPN_ID, lpi.LPI_ID, qs.QST_ID, lpn.LPN_LOCATION_ID, lpn.LPN_LOCATION_TYPE, m.MAI_ID,'
        || ' m.MAI_UOM_HANDLING_ID AS UOM_ID, lpn.LPN_CODE, loc.LOCATION_CODE AS LPN_LOCATION, pka.TRA_CODE AS PKA_CODE,'
        || ' m.MAI_SKU, m.MAI_SKU2, m.MAI_DESCRIPTION, itt.ITT_DESCRIPTION, itc.ITC_NAME, m.MAI_PRICE,'
        || ' lpi.LPI_QTY * u.F AS LPI_EACH_QTY,'
        || ' CASE WHEN m.MAI_PACKAGING > 0 THEN round(lpi.LPI_QTY * u.F / m.MAI_PACKAGING, 2) END AS LPI_PACKING_QTY,'
        || ' lpi.LPI_QTY_BOOKING * u.F AS LPI_QTY_BOOKING, (lpi.LPI_QTY - lpi.LPI_QTY_BOOKING) * u.F AS LPI_QTY_AVAILABLE,'
        || ' uom.UOM_CODE, m.MAI_PACKAGING, qs.QST_NAME, lpi.LPI_LOT, lpi.LPI_CREATED_DATE, lpi.LPI_EXPIRY_DATE,'
        || ' lpi.LPI_WEIGHT, lpi.LPI_SERIAL, lpi.LPI_INBOUND_DATE'
        || ' FROM TIN_LPNITEMS lpi'
        || ' JOIN TIN_LPNS lpn ON lpn.LPN_ID = lpi.LPI_LPN_ID'
        || ' JOIN TMT_ITEMS m ON m.MAI_ID = lpi.LPI_ITEM_ID'
        || ' JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = lpi.LPI_QA_STATE_ID'
        || ' JOIN TIN_UOMS uom ON uom.UOM_ID = m.MAI_UOM_HANDLING_ID'
        || ' LEFT JOIN TMT_ITEM_TYPES itt ON itt.ITT_ID = m.MAI_ITEMTYPE_ID'
        || ' LEFT JOIN TMT_ITEM_CATEGORIES itc ON itc.ITC_ID = m.MAI_CATEGORY_ID'
        || ' LEFT JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = lpn.LPN_LOCATION_TYPE AND loc.LOCATION_ID = lpn.LPN_LOCATION_ID'
        || ' LEFT JOIN TLY_RACK_POSITIONS rcp ON lpn.LPN_LOCATION_TYPE = ''RCP'' AND rcp.RCP_ID = lpn.LPN_LOCATION_ID'
        || ' LEFT JOIN TLY_TRAFFIC_AREAS pka ON pka.TRA_ID = rcp.RCP_PICKING_AREA_ID'
        || ' CROSS JOIN LATERAL (SELECT CASE WHEN lpi.LPI_UOM_ID = m.MAI_UOM_PACKING_ID AND lpi.LPI_UOM_ID <> m.MAI_UOM_HANDLING_ID'
        || ' THEN coalesce(m.MAI_PACKAGING, 1) ELSE 1 END AS F) u'
        || ' WHERE lpi.LPI_DELETED = ''N'' AND lpn.LPN_DELETED = ''N'' AND lpi.LPI_QTY > 0'
        || format(' AND lpn.LPN_OWNER_ID = %L AND lpn.LPN_DEPOT_ID = %L', p_lpn_owner_id, p_lpn_depot_id);
    v_base := v_base || pk_invt_main.lpn_code_filter('lpn.LPN_CODE', p_lpn_code)
        || pk_invt_main.lpn_code_filter('m.MAI_SKU', p_mai_sku) || pk_invt_main.lpn_code_filter('m.MAI_SKU2', p_mai_sku2);
    IF btrim(p_mai_description) <> '' THEN
        v_base := v_base || format(' AND strpos(upper(m.MAI_DESCRIPTION), upper(%L)) > 0', btrim(p_mai_description));
    END IF;
    IF p_lpi_qa_state_id IS NOT NULL THEN
        v_base := v_base || format(' AND lpi.LPI_QA_STATE_ID = %L', p_lpi_qa_state_id);
    END IF;
    v_base := v_base || pk_invt_main.lpn_code_filter('lpi.LPI_LOT', p_lpi_lot)
        || pk_invt_main.lpn_code_filter('lpi.LPI_SERIAL', p_lpi_serial);
    IF p_mai_id IS NOT NULL THEN
        v_base := v_base || format(' AND m.MAI_ID = %L', p_mai_id);
    END IF;
    v_base := v_base || pk_invt_main.lpn_code_filter('loc.LOCATION_CODE', p_location);

    v_order := coalesce(pk_invt_main.lpn_sort_clause(p_sort_expression, c_columns, 'b'), 'b.lpn_code asc') || ', b.lpi_id asc';
    IF p_take > 0 THEN
        v_page := format(' AND q.RN <= %s', v_skip + trunc(p_take)::bigint);
    END IF;
    p_query_result := 'SELECT q.* FROM (SELECT row_number() OVER (ORDER BY ' || v_order || ') AS RN, b.* FROM ('
        || v_base || ') b) q WHERE q.RN > ' || v_skip || v_page || ' ORDER BY q.RN';
    EXECUTE 'SELECT count(*) FROM (' || v_base || ') b' INTO p_count_query;
END $$;

-- ------------------------------------------------------------------------------------------
-- PK_INVT_MAIN.SP_RPT_LPNITEMS_HISTORY: the stock screen at a date (QueryLpnItemsHistoryForm)
-- ------------------------------------------------------------------------------------------
-- Gives in p_query_result the SELECT of the stock of owner and depot at the end of day p_date
-- ('yyyyMMdd'), summed from the movements up to that day: one row per LPN, item, unit, quality state,
-- lot and serial with quantity, at the location the LPN had then, matching the filters (as in
-- SP_RPT_LPNITEMS; p_lpi_qa_state_code is the state's id, or its code), sorted by p_order_column
-- ("COLUMN [ASC|DESC]") or else by column number p_indx_column of the result (1 = LPN_CODE), rows
-- p_first_row to p_last_row counted from 0, both included (every row from p_first_row on when
-- p_last_row is empty); and in p_count_query the number of rows of the whole query.
CREATE FUNCTION pk_invt_main.sp_rpt_lpnitems_history(
    p_lpn_owner_id numeric, p_lpn_depot_id numeric, p_date varchar, OUT p_query_result varchar,
    OUT p_count_query numeric, p_indx_column numeric, p_order_column varchar, p_first_row numeric,
    p_last_row numeric, p_lpn_code varchar, p_mai_sku varchar, p_mai_sku2 varchar, p_mai_description varchar,
    p_lpi_qa_state_code varchar, p_lpi_lot varchar, p_lpi_serial varchar)
LANGUAGE plpgsql STABLE AS $$
DECLARE
    c_columns CONSTANT text[] := ARRAY['LPN_CODE', 'LPN_LOCATION', 'MAI_SKU', 'MAI_SKU2', 'MAI_DESCRIPTION',
        'ITT_DESCRIPTION', 'ITC_NAME', 'MAI_PRICE', 'LPI_EACH_QTY', 'LPI_PACKING_QTY', 'UOM_CODE', 'MAI_PACKAGING',
        'QST_NAME', 'LPI_LOT', 'LPI_EXPIRY_DATE', 'LPI_SERIAL', 'LPN_ID', 'LPN_LOCATION_TYPE', 'LPN_LOCATION_ID',
        'MAI_ID', 'QST_ID', 'UOM_ID'];
    v_end timestamp;
    v_base text;
    v_order text;
    v_first bigint := greatest(coalesce(trunc(p_first_row), 0), 0);
    v_page text := '';
BEGIN
    IF p_date IS NULL OR p_date !~ '^[0-9]{8}$' THEN
        RAISE EXCEPTION 'Fecha no valida: %', p_date;
    END IF;
    v_end := to_date(p_date, 'YYYYMMDD') + 1;

    v_base := 'SELECT lpn.LPN_CODE, loc.LOCATION_CODE AS LPN_LOCATION, m.MAI_SKU, m.MAI_SKU2, m.MAI_DESCRIPTION,'
        || ' itt.ITT_DESCRIPTION, itc.ITC_NAME, m.MAI_PRICE, s.QTY * u.F AS LPI_EACH_QTY,'
        || ' CASE WHEN m.MAI_PACKAGING > 0 THEN round(s.QTY * u.F / m.MAI_PACKAGING, 2) END AS LPI_PACKING_QTY,'
        || ' uom.UOM_CODE, m.MAI_PACKAGING, qs.QST_NAME, s.LOT AS LPI_LOT, s.EXPIRY AS LPI_EXPIRY_DATE,'
        || ' s.SERIAL AS LPI_SERIAL, lpn.LPN_ID, coalesce(pl.LT, lpn.LPN_LOCATION_TYPE) AS LPN_LOCATION_TYPE,'
        || ' coalesce(pl.LI, lpn.LPN_LOCATION_ID) AS LPN_LOCATION_ID, m.MAI_ID, qs.QST_ID, m.MAI_UOM_HANDLING_ID AS UOM_ID'
        || ' FROM (SELECT mv.LPN_ID, mv.ITEM_ID, mv.UOM_ID, mv.QST_ID, mv.LOT, mv.SERIAL, sum(mv.QTY) AS QTY,'
        || ' (array_agg(mv.EXPIRY ORDER BY mv.D DESC, mv.TRL_ID DESC) FILTER (WHERE mv.QTY > 0))[1] AS EXPIRY'
        || ' FROM (SELECT t.TRL_ID, t.TRL_DATE_TRACKING AS D, x.LPN_ID, x.SIGN * t.TRL_QTY AS QTY,'
        || ' t.TRL_ITEM_ID AS ITEM_ID, t.TRL_UOM_ID AS UOM_ID, t.TRL_QUALITY_STATE_ID AS QST_ID, t.TRL_LOT AS LOT,'
        || ' t.TRL_SERIAL AS SERIAL, t.TRL_EXPIRY_DATE AS EXPIRY'
        || ' FROM TIN_TRACKING_LPNS t'
        || ' JOIN TMT_REASONS r ON r.RSN_CODE = t.TRL_REASON'
        || ' CROSS JOIN LATERAL (VALUES (t.TRL_DST_LPN_ID, 1), (t.TRL_SRC_LPN_ID, -1),'
        || ' (CASE WHEN t.TRL_SRC_LPN_ID IS NULL AND t.TRL_DST_LPN_ID IS NULL THEN t.TRL_LPN_ID END,'
        || ' CASE r.RSN_DIRECTION WHEN ''I'' THEN 1 WHEN ''O'' THEN -1 ELSE 0 END)) x(LPN_ID, SIGN)'
        || ' WHERE x.LPN_ID IS NOT NULL'
        || format(' AND t.TRL_OWNER_ID = %L AND t.TRL_DEPOT_ID = %L AND t.TRL_DATE_TRACKING < %L', p_lpn_owner_id,
                  p_lpn_depot_id, v_end)
        || ') mv GROUP BY mv.LPN_ID, mv.ITEM_ID, mv.UOM_ID, mv.QST_ID, mv.LOT, mv.SERIAL HAVING sum(mv.QTY) > 0) s'
        || ' JOIN TIN_LPNS lpn ON lpn.LPN_ID = s.LPN_ID'
        || ' JOIN TMT_ITEMS m ON m.MAI_ID = s.ITEM_ID'
        || ' JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = s.QST_ID'
        || ' JOIN TIN_UOMS uom ON uom.UOM_ID = m.MAI_UOM_HANDLING_ID'
        || ' LEFT JOIN TMT_ITEM_TYPES itt ON itt.ITT_ID = m.MAI_ITEMTYPE_ID'
        || ' LEFT JOIN TMT_ITEM_CATEGORIES itc ON itc.ITC_ID = m.MAI_CATEGORY_ID'
        || ' LEFT JOIN LATERAL (SELECT y.LT, y.LI FROM TIN_TRACKING_LPNS t2'
        || ' CROSS JOIN LATERAL (VALUES (t2.TRL_DST_LPN_ID, t2.TRL_DST_LOCATION_TYPE, t2.TRL_DST_LOCATION_ID, 1),'
        || ' (t2.TRL_SRC_LPN_ID, t2.TRL_SRC_LOCATION_TYPE, t2.TRL_SRC_LOCATION_ID, 0)) y(LPN_ID, LT, LI, O)'
        || format(' WHERE y.LPN_ID = s.LPN_ID AND y.LT IS NOT NULL AND t2.TRL_DATE_TRACKING < %L', v_end)
        || ' ORDER BY t2.TRL_DATE_TRACKING DESC, t2.TRL_ID DESC, y.O DESC LIMIT 1) pl ON true'
        || ' LEFT JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = coalesce(pl.LT, lpn.LPN_LOCATION_TYPE)'
        || ' AND loc.LOCATION_ID = coalesce(pl.LI, lpn.LPN_LOCATION_ID)'
        || ' CROSS JOIN LATERAL (SELECT CASE WHEN s.UOM_ID = m.MAI_UOM_PACKING_ID AND s.UOM_ID <> m.MAI_UOM_HANDLING_ID'
        || ' THEN coalesce(m.MAI_PACKAGING, 1) ELSE 1 END AS F) u'
        || ' WHERE true';
    v_base := v_base || pk_invt_main.lpn_code_filter('lpn.LPN_CODE', p_lpn_code)
        || pk_invt_main.lpn_code_filter('m.MAI_SKU', p_mai_sku) || pk_invt_main.lpn_code_filter('m.MAI_SKU2', p_mai_sku2);
    IF btrim(p_mai_description) <> '' THEN
        v_base := v_base || format(' AND strpos(upper(m.MAI_DESCRIPTION), upper(%L)) > 0', btrim(p_mai_description));
    END IF;
    IF btrim(p_lpi_qa_state_code) ~ '^[0-9]+$' THEN
        v_base := v_base || format(' AND qs.QST_ID = %L', btrim(p_lpi_qa_state_code));
    ELSE
        v_base := v_base || pk_invt_main.lpn_code_filter('qs.QST_CODE', p_lpi_qa_state_code);
    END IF;
    v_base := v_base || pk_invt_main.lpn_code_filter('s.LOT', p_lpi_lot)
        || pk_invt_main.lpn_code_filter('s.SERIAL', p_lpi_serial);

    v_order := pk_invt_main.lpn_sort_clause(p_order_column, c_columns, 'b');
    IF v_order IS NULL THEN
        IF p_indx_column IS NOT NULL AND (p_indx_column < 1 OR p_indx_column > array_length(c_columns, 1)
                                          OR p_indx_column <> trunc(p_indx_column)) THEN
            RAISE EXCEPTION 'Columna de orden no valida: %', p_indx_column;
        END IF;
        v_order := 'b.' || lower(c_columns[coalesce(p_indx_column, 1)::int]) || ' asc';
    END IF;
    v_order := v_order || ', b.lpn_id, b.mai_id, b.qst_id, b.lpi_lot, b.lpi_serial';
    IF p_last_row IS NOT NULL THEN
        v_page := format(' AND q.RN <= %s', trunc(p_last_row)::bigint + 1);
    END IF;
    p_query_result := 'SELECT q.* FROM (SELECT row_number() OVER (ORDER BY ' || v_order || ') AS RN, b.* FROM ('
        || v_base || ') b) q WHERE q.RN > ' || v_first || v_page || ' ORDER BY q.RN';
    EXECUTE 'SELECT count(*) FROM (' || v_base || ') b' INTO p_count_query;
END $$;

-- ------------------------------------------------------------------------------------------
-- PK_INVT_MAIN.SP_TIN_LPNITEMS_UPDATE: the data of one LPN item
-- ------------------------------------------------------------------------------------------
-- Sets lot, expiry date, manufacturing date, weight and serial of LPN item p_lpi_id to the values
-- given (empty = none), and its quality state to p_lpi_qa_state_id when given (an enabled state of
-- the LPN's owner; not while part of the item is booked). A new lot, serial or quality state moves
-- the item's stock from the old data to the new (movements OST/IST).
CREATE FUNCTION pk_invt_main.sp_tin_lpnitems_update(
    p_lpi_id numeric, p_username varchar, OUT p_msg varchar, p_lpi_lot varchar, p_lpi_expiry_date timestamp,
    p_lpi_created_date timestamp, p_lpi_weight numeric, p_lpi_serial varchar, p_lpi_qa_state_id numeric)
LANGUAGE plpgsql AS $$
DECLARE
    v_lpi TIN_LPNITEMS%ROWTYPE;
    v_owner bigint;
    v_qa bigint;
    v_lot varchar := nullif(p_lpi_lot, '');
    v_serial varchar := nullif(p_lpi_serial, '');
BEGIN
    SELECT lpi.* INTO v_lpi FROM TIN_LPNITEMS lpi WHERE lpi.LPI_ID = p_lpi_id AND lpi.LPI_DELETED = 'N' FOR UPDATE;
    IF NOT FOUND THEN
        RAISE EXCEPTION 'El item de LPN % no existe', p_lpi_id;
    END IF;
    SELECT LPN_OWNER_ID INTO v_owner FROM TIN_LPNS WHERE LPN_ID = v_lpi.LPI_LPN_ID;
    v_qa := coalesce(p_lpi_qa_state_id, v_lpi.LPI_QA_STATE_ID);
    IF v_qa <> v_lpi.LPI_QA_STATE_ID THEN
        IF NOT EXISTS (SELECT 1 FROM TMT_QUALITY_STATES WHERE QST_ID = v_qa AND QST_OWNER_ID = v_owner
                          AND QST_DELETED = 'N' AND QST_ENABLED = 'Y') THEN
            RAISE EXCEPTION 'El estado de calidad % no existe', p_lpi_qa_state_id;
        END IF;
        IF v_lpi.LPI_QTY_BOOKING > 0 THEN
            RAISE EXCEPTION 'El item de LPN % tiene cantidad reservada', p_lpi_id;
        END IF;
    END IF;
    IF v_lpi.LPI_QTY > 0 AND (v_qa <> v_lpi.LPI_QA_STATE_ID OR v_lot IS DISTINCT FROM v_lpi.LPI_LOT
                              OR v_serial IS DISTINCT FROM v_lpi.LPI_SERIAL) THEN
        PERFORM pk_invt_main.lpn_track_setting(v_lpi.LPI_ID, true, v_lpi.LPI_QTY, v_lpi.LPI_QA_STATE_ID, v_lpi.LPI_LOT,
                                               v_lpi.LPI_SERIAL, v_lpi.LPI_EXPIRY_DATE, 'Modificacion del item de LPN', p_username);
        PERFORM pk_invt_main.lpn_track_setting(v_lpi.LPI_ID, false, v_lpi.LPI_QTY, v_qa, v_lot, v_serial,
                                               p_lpi_expiry_date, 'Modificacion del item de LPN', p_username);
    END IF;
    UPDATE TIN_LPNITEMS
       SET LPI_LOT = v_lot, LPI_EXPIRY_DATE = p_lpi_expiry_date, LPI_CREATED_DATE = p_lpi_created_date,
           LPI_WEIGHT = p_lpi_weight, LPI_SERIAL = v_serial, LPI_QA_STATE_ID = v_qa,
           LPI_MODIFIED_BY = p_username, LPI_MODIFIED_ON = LOCALTIMESTAMP(0), LPI_VERSION = LPI_VERSION + 1
     WHERE LPI_ID = v_lpi.LPI_ID;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- ------------------------------------------------------------------------------------------
-- PK_INVT_MAIN.SP_TIN_LPNITEMS_UPDATE_ALL: the same data of several LPN items
-- ------------------------------------------------------------------------------------------
-- For each LPN item of the comma list p_lpi_id sets each datum whose flag *_CHANGE is 'Y' to the
-- value given (empty = none); the others stay. A new lot or serial moves the stock as in
-- SP_TIN_LPNITEMS_UPDATE. All items or none.
CREATE FUNCTION pk_invt_main.sp_tin_lpnitems_update_all(
    p_lpi_id varchar, p_username varchar, OUT p_msg varchar, p_lpi_lot_change varchar, p_lpi_lot varchar,
    p_lpi_expiry_date_change varchar, p_lpi_expiry_date timestamp, p_lpi_created_date_change varchar,
    p_lpi_created_date timestamp, p_lpi_weight_change varchar, p_lpi_weight numeric, p_lpi_serial_change varchar,
    p_lpi_serial varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_ids bigint[];
    v_id bigint;
    v_lpi TIN_LPNITEMS%ROWTYPE;
    v_lot_chg boolean := upper(btrim(coalesce(p_lpi_lot_change, ''))) = 'Y';
    v_exp_chg boolean := upper(btrim(coalesce(p_lpi_expiry_date_change, ''))) = 'Y';
    v_cre_chg boolean := upper(btrim(coalesce(p_lpi_created_date_change, ''))) = 'Y';
    v_wgt_chg boolean := upper(btrim(coalesce(p_lpi_weight_change, ''))) = 'Y';
    v_ser_chg boolean := upper(btrim(coalesce(p_lpi_serial_change, ''))) = 'Y';
    v_lot varchar;
    v_serial varchar;
    v_expiry timestamp;
BEGIN
    v_ids := pk_invt_main.lpn_id_list(p_lpi_id);
    IF cardinality(v_ids) = 0 THEN
        RAISE EXCEPTION 'No se indicaron items de LPN';
    END IF;
    FOREACH v_id IN ARRAY v_ids LOOP
        SELECT lpi.* INTO v_lpi FROM TIN_LPNITEMS lpi WHERE lpi.LPI_ID = v_id AND lpi.LPI_DELETED = 'N' FOR UPDATE;
        IF NOT FOUND THEN
            RAISE EXCEPTION 'El item de LPN % no existe', v_id;
        END IF;
        v_lot := CASE WHEN v_lot_chg THEN nullif(p_lpi_lot, '') ELSE v_lpi.LPI_LOT END;
        v_serial := CASE WHEN v_ser_chg THEN nullif(p_lpi_serial, '') ELSE v_lpi.LPI_SERIAL END;
        v_expiry := CASE WHEN v_exp_chg THEN p_lpi_expiry_date ELSE v_lpi.LPI_EXPIRY_DATE END;
        IF v_lpi.LPI_QTY > 0 AND (v_lot IS DISTINCT FROM v_lpi.LPI_LOT OR v_serial IS DISTINCT FROM v_lpi.LPI_SERIAL) THEN
            PERFORM pk_invt_main.lpn_track_setting(v_id, true, v_lpi.LPI_QTY, v_lpi.LPI_QA_STATE_ID, v_lpi.LPI_LOT,
                                                   v_lpi.LPI_SERIAL, v_lpi.LPI_EXPIRY_DATE, 'Modificacion del item de LPN', p_username);
            PERFORM pk_invt_main.lpn_track_setting(v_id, false, v_lpi.LPI_QTY, v_lpi.LPI_QA_STATE_ID, v_lot, v_serial,
                                                   v_expiry, 'Modificacion del item de LPN', p_username);
        END IF;
        UPDATE TIN_LPNITEMS
           SET LPI_LOT = v_lot, LPI_SERIAL = v_serial, LPI_EXPIRY_DATE = v_expiry,
               LPI_CREATED_DATE = CASE WHEN v_cre_chg THEN p_lpi_created_date ELSE LPI_CREATED_DATE END,
               LPI_WEIGHT = CASE WHEN v_wgt_chg THEN p_lpi_weight ELSE LPI_WEIGHT END,
               LPI_MODIFIED_BY = p_username, LPI_MODIFIED_ON = LOCALTIMESTAMP(0), LPI_VERSION = LPI_VERSION + 1
         WHERE LPI_ID = v_id;
    END LOOP;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- ------------------------------------------------------------------------------------------
-- PK_INVT_MAIN.SP_EDIT_QUALITY_STATE2: quality state of (part of) an LPN item (EditAllLpnItems)
-- ------------------------------------------------------------------------------------------
-- Moves p_qty (in the screen's units, LPI_EACH_QTY; empty = all of it) of LPN item p_lpnitem_id to
-- quality state p_new_quality_state_id (an enabled state of the LPN's owner). The whole item changes
-- state; a part is split off into a new LPN item of the same LPN with the same data and additional
-- fields. Booked stock stays. p_dst_lpnitem_id gives the LPN item now holding the quantity;
-- movements OST (old state) and IST (new state) record the change.
CREATE FUNCTION pk_invt_main.sp_edit_quality_state2(
    p_lpnitem_id integer, p_new_quality_state_id integer, p_qty numeric, p_username varchar,
    OUT p_msg varchar, OUT p_dst_lpnitem_id numeric)
LANGUAGE plpgsql AS $$
DECLARE
    v_lpi TIN_LPNITEMS%ROWTYPE;
    v_owner bigint;
    v_factor numeric;
    v_qty numeric;
    v_dst bigint;
    v_note varchar;
BEGIN
    SELECT lpi.* INTO v_lpi FROM TIN_LPNITEMS lpi WHERE lpi.LPI_ID = p_lpnitem_id AND lpi.LPI_DELETED = 'N' FOR UPDATE;
    IF NOT FOUND THEN
        RAISE EXCEPTION 'El item de LPN % no existe', p_lpnitem_id;
    END IF;
    SELECT lpn.LPN_OWNER_ID,
           CASE WHEN v_lpi.LPI_UOM_ID = m.MAI_UOM_PACKING_ID AND v_lpi.LPI_UOM_ID <> m.MAI_UOM_HANDLING_ID
                THEN coalesce(nullif(m.MAI_PACKAGING, 0), 1) ELSE 1 END
      INTO v_owner, v_factor
      FROM TIN_LPNS lpn, TMT_ITEMS m
     WHERE lpn.LPN_ID = v_lpi.LPI_LPN_ID AND m.MAI_ID = v_lpi.LPI_ITEM_ID;
    SELECT format('Cambio de estado de calidad %s -> %s', o.QST_CODE, n.QST_CODE) INTO v_note
      FROM TMT_QUALITY_STATES o, TMT_QUALITY_STATES n
     WHERE o.QST_ID = v_lpi.LPI_QA_STATE_ID AND n.QST_ID = p_new_quality_state_id AND n.QST_OWNER_ID = v_owner
       AND n.QST_DELETED = 'N' AND n.QST_ENABLED = 'Y';
    IF NOT FOUND THEN
        RAISE EXCEPTION 'El estado de calidad % no existe', p_new_quality_state_id;
    END IF;
    v_qty := coalesce(trim_scale(p_qty / v_factor), v_lpi.LPI_QTY);
    IF v_qty <= 0 THEN
        RAISE EXCEPTION 'La cantidad debe ser mayor que cero';
    END IF;
    IF v_qty > v_lpi.LPI_QTY - v_lpi.LPI_QTY_BOOKING THEN
        RAISE EXCEPTION 'La cantidad % supera la disponible del item de LPN % (%)', p_qty, p_lpnitem_id,
                        (v_lpi.LPI_QTY - v_lpi.LPI_QTY_BOOKING) * v_factor;
    END IF;
    IF p_new_quality_state_id = v_lpi.LPI_QA_STATE_ID THEN
        p_dst_lpnitem_id := v_lpi.LPI_ID;
        p_msg := 'EXIT_SUCCESS';
        RETURN;
    END IF;

    IF v_qty = v_lpi.LPI_QTY THEN
        v_dst := v_lpi.LPI_ID;
        UPDATE TIN_LPNITEMS
           SET LPI_QA_STATE_ID = p_new_quality_state_id, LPI_MODIFIED_BY = p_username,
               LPI_MODIFIED_ON = LOCALTIMESTAMP(0), LPI_VERSION = LPI_VERSION + 1
         WHERE LPI_ID = v_lpi.LPI_ID;
    ELSE
        INSERT INTO TIN_LPNITEMS (LPI_LPN_ID, LPI_ITEM_ID, LPI_UOM_ID, LPI_QTY, LPI_QTY_BOOKING, LPI_QA_STATE_ID,
                                  LPI_STATE, LPI_LOT, LPI_EXPIRY_DATE, LPI_CREATED_DATE, LPI_WEIGHT, LPI_SERIAL,
                                  LPI_INBOUND_DATE, LPI_CREATED_BY, LPI_MODIFIED_BY)
        VALUES (v_lpi.LPI_LPN_ID, v_lpi.LPI_ITEM_ID, v_lpi.LPI_UOM_ID, v_qty, 0, p_new_quality_state_id,
                v_lpi.LPI_STATE, v_lpi.LPI_LOT, v_lpi.LPI_EXPIRY_DATE, v_lpi.LPI_CREATED_DATE, v_lpi.LPI_WEIGHT,
                v_lpi.LPI_SERIAL, v_lpi.LPI_INBOUND_DATE, p_username, p_username)
        RETURNING LPI_ID INTO v_dst;
        INSERT INTO TIN_LPNITEMS_FIELDS (LIF_LPNITEM_ID, LIF_FIELD_ID, LIF_FIELDDETAIL_ID, LIF_VALUE, LIF_CREATED_BY,
                                         LIF_MODIFIED_BY)
        SELECT v_dst, LIF_FIELD_ID, LIF_FIELDDETAIL_ID, LIF_VALUE, p_username, p_username
          FROM TIN_LPNITEMS_FIELDS
         WHERE LIF_LPNITEM_ID = v_lpi.LPI_ID
         ORDER BY LIF_ID;
        UPDATE TIN_LPNITEMS
           SET LPI_QTY = LPI_QTY - v_qty, LPI_MODIFIED_BY = p_username, LPI_MODIFIED_ON = LOCALTIMESTAMP(0),
               LPI_VERSION = LPI_VERSION + 1
         WHERE LPI_ID = v_lpi.LPI_ID;
    END IF;
    PERFORM pk_invt_main.lpn_track_setting(v_lpi.LPI_ID, true, v_qty, v_lpi.LPI_QA_STATE_ID, v_lpi.LPI_LOT,
                                           v_lpi.LPI_SERIAL, v_lpi.LPI_EXPIRY_DATE, v_note, p_username);
    PERFORM pk_invt_main.lpn_track_setting(v_dst, false, v_qty, p_new_quality_state_id, v_lpi.LPI_LOT,
                                           v_lpi.LPI_SERIAL, v_lpi.LPI_EXPIRY_DATE, v_note, p_username);
    p_dst_lpnitem_id := v_dst;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_dst_lpnitem_id := NULL;
    p_msg := SQLERRM;
END $$;

-- ------------------------------------------------------------------------------------------
-- PK_INVT_MAIN.SP_TIN_LPN_ITEMS_FIELDS_UPDATE: an additional field of an LPN item
-- ------------------------------------------------------------------------------------------
-- Sets additional field p_lif_id (a TIN_LPNITEMS_FIELDS row) to p_lif_value, a value of the field's
-- list (TMT_ITEMLIST_VALUES).
CREATE FUNCTION pk_invt_main.sp_tin_lpn_items_fields_update(
    p_lif_id numeric, p_lif_value numeric, p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_field bigint;
BEGIN
    SELECT LIF_FIELD_ID INTO v_field FROM TIN_LPNITEMS_FIELDS WHERE LIF_ID = p_lif_id FOR UPDATE;
    IF NOT FOUND THEN
        RAISE EXCEPTION 'El campo adicional % no existe', p_lif_id;
    END IF;
    IF NOT EXISTS (SELECT 1 FROM TMT_ITEMLIST_VALUES WHERE ILV_ID = p_lif_value AND ILV_LIST_ID = v_field
                      AND ILV_DELETED = 'N') THEN
        RAISE EXCEPTION 'El valor % no pertenece a la lista del campo adicional', p_lif_value;
    END IF;
    UPDATE TIN_LPNITEMS_FIELDS
       SET LIF_VALUE = p_lif_value, LIF_MODIFIED_BY = p_username, LIF_MODIFIED_ON = LOCALTIMESTAMP(0),
           LIF_VERSION = LIF_VERSION + 1
     WHERE LIF_ID = p_lif_id;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- ------------------------------------------------------------------------------------------
-- PK_INVT_MAIN.SP_TIN_TRACKING_LPNS_VO1: the movements screen (QueryTinTackingLpnsForm)
-- ------------------------------------------------------------------------------------------
-- Opens in p_refcursor one page of the movements of owner and depot matching the filters (SKU, LPN
-- code of the LPN, source or destination, lot, serial, document: the whole code in any case;
-- description, notes, provider, customer, store: a part; task by id; blank = any), made between
-- p_trl_date_tracking_start and p_trl_date_tracking_end ('dd/MM/yyyy HH:mm' or 'dd/MM/yyyy', both
-- included) and with a reason of p_trl_reason (the codes as a quoted list: 'IIB', 'INB'), sorted by
-- p_sort_expression ("COLUMN [ASC|DESC]" of the result; default TRL_ID DESC), rows p_skip + 1 to
-- p_skip + p_take (all when p_take is empty); p_count_rows gives the number of movements matching.
-- Called through ODP.NET with the parameters in this order (plus p_refcursor last).
CREATE FUNCTION pk_invt_main.sp_tin_tracking_lpns_vo1(
    p_owner_id numeric, p_depot_id numeric, p_mai_sku varchar, p_mai_description varchar, p_lpn_code varchar,
    p_trl_date_tracking_start varchar, p_trl_date_tracking_end varchar, p_lpi_lot varchar, p_lpi_serial varchar,
    p_trl_reason varchar, p_trl_document varchar, p_trl_notes varchar, p_task_id numeric, p_provider varchar,
    p_customer varchar, p_store varchar, OUT p_count_rows numeric, p_sort_expression varchar, p_skip numeric,
    p_take numeric, OUT p_refcursor refcursor)
LANGUAGE plpgsql AS $$
DECLARE
    c_columns CONSTANT text[] := ARRAY['TRL_ID', 'TRL_ITEM_SKU', 'TRL_ITEM_DESCRIPTION', 'TRL_LPN_CODE', 'TRL_LPI_LOT',
        'TRL_LPI_SERIAL', 'TRL_QTY', 'TRL_UOM_DESCRIPTION', 'TRL_PRICETAX', 'TRL_DOCUMENT', 'TRL_REF_ID', 'TRL_TASK_ID',
        'TRL_TASK_NAME', 'SRC_LPN_CODE', 'SRC_LOCATION', 'DST_LPN_CODE', 'DST_LOCATION', 'TRL_REASON', 'RSN_NAME',
        'TRL_QUALITY_STATE_NAME', 'TRL_PROVIDER_NAME', 'TRL_CUSTOMER_NAME', 'TRL_STORE_NAME', 'TRL_NOTES',
        'TRL_DATE_TRACKING', 'TRL_CREATED_BY', 'TRL_CREATED_ON'];
    v_start timestamp;
    v_end timestamp;
    v_reasons text[];
    v_item text;
    v_from text;
    v_order text;
    v_skip bigint := greatest(coalesce(trunc(p_skip), 0), 0);
    v_take bigint := CASE WHEN p_take > 0 THEN trunc(p_take) END;
BEGIN
    IF btrim(p_trl_date_tracking_start) <> '' THEN
        v_start := pk_invt_main.lpn_masked_date(p_trl_date_tracking_start, false);
    END IF;
    IF btrim(p_trl_date_tracking_end) <> '' THEN
        v_end := pk_invt_main.lpn_masked_date(p_trl_date_tracking_end, true);
    END IF;
    IF btrim(p_trl_reason) <> '' THEN
        v_reasons := '{}';
        FOREACH v_item IN ARRAY string_to_array(p_trl_reason, ',') LOOP
            IF btrim(v_item) !~ '^''[A-Za-z0-9_]+''$' THEN
                RAISE EXCEPTION 'Lista de motivos no valida: %', p_trl_reason;
            END IF;
            v_reasons := v_reasons || btrim(btrim(v_item), '''');
        END LOOP;
    END IF;

    v_from := ' FROM TIN_TRACKING_LPNS t'
        || ' JOIN TIN_LPNS lpn ON lpn.LPN_ID = t.TRL_LPN_ID'
        || ' JOIN TMT_ITEMS m ON m.MAI_ID = t.TRL_ITEM_ID'
        || ' JOIN TIN_UOMS uom ON uom.UOM_ID = t.TRL_UOM_ID'
        || ' JOIN TMT_REASONS rsn ON rsn.RSN_CODE = t.TRL_REASON'
        || ' JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = t.TRL_QUALITY_STATE_ID'
        || ' LEFT JOIN TMT_TASKS tsk ON tsk.TSK_ID = t.TRL_TASK_ID'
        || ' LEFT JOIN TIN_LPNS sl ON sl.LPN_ID = t.TRL_SRC_LPN_ID'
        || ' LEFT JOIN TIN_LPNS dl ON dl.LPN_ID = t.TRL_DST_LPN_ID'
        || ' LEFT JOIN VLY_LOCATIONS_VO1 slc ON slc.LOCATION_TYPE = t.TRL_SRC_LOCATION_TYPE AND slc.LOCATION_ID = t.TRL_SRC_LOCATION_ID'
        || ' LEFT JOIN VLY_LOCATIONS_VO1 dlc ON dlc.LOCATION_TYPE = t.TRL_DST_LOCATION_TYPE AND dlc.LOCATION_ID = t.TRL_DST_LOCATION_ID'
        || ' WHERE t.TRL_OWNER_ID = $1 AND t.TRL_DEPOT_ID = $2'
        || ' AND (coalesce(btrim($3), '''') = '''' OR upper(m.MAI_SKU) = upper(btrim($3)))'
        || ' AND (coalesce(btrim($4), '''') = '''' OR strpos(upper(m.MAI_DESCRIPTION), upper(btrim($4))) > 0)'
        || ' AND (coalesce(btrim($5), '''') = '''' OR upper(btrim($5)) IN (upper(lpn.LPN_CODE), upper(sl.LPN_CODE), upper(dl.LPN_CODE)))'
        || ' AND ($6 IS NULL OR t.TRL_DATE_TRACKING >= $6) AND ($7 IS NULL OR t.TRL_DATE_TRACKING < $7)'
        || ' AND (coalesce(btrim($8), '''') = '''' OR upper(t.TRL_LOT) = upper(btrim($8)))'
        || ' AND (coalesce(btrim($9), '''') = '''' OR upper(t.TRL_SERIAL) = upper(btrim($9)))'
        || ' AND ($10 IS NULL OR t.TRL_REASON = ANY ($10))'
        || ' AND (coalesce(btrim($11), '''') = '''' OR upper(t.TRL_DOCUMENT) = upper(btrim($11)))'
        || ' AND (coalesce(btrim($12), '''') = '''' OR strpos(upper(t.TRL_NOTES), upper(btrim($12))) > 0)'
        || ' AND ($13 IS NULL OR t.TRL_TASK_ID = $13)'
        || ' AND (coalesce(btrim($14), '''') = '''' OR strpos(upper(t.TRL_PROVIDER_NAME), upper(btrim($14))) > 0)'
        || ' AND (coalesce(btrim($15), '''') = '''' OR strpos(upper(t.TRL_CUSTOMER_NAME), upper(btrim($15))) > 0)'
        || ' AND (coalesce(btrim($16), '''') = '''' OR strpos(upper(t.TRL_STORE_NAME), upper(btrim($16))) > 0)';

    EXECUTE 'SELECT count(*)' || v_from INTO p_count_rows
      USING p_owner_id, p_depot_id, p_mai_sku, p_mai_description, p_lpn_code, v_start, v_end, p_lpi_lot, p_lpi_serial,
            v_reasons, p_trl_document, p_trl_notes, p_task_id, p_provider, p_customer, p_store;

    v_order := coalesce(pk_invt_main.lpn_sort_clause(p_sort_expression, c_columns, 'b'), 'b.trl_id desc') || ', b.trl_id desc';
    OPEN p_refcursor FOR EXECUTE
        'SELECT b.* FROM (SELECT t.TRL_ID, m.MAI_SKU AS TRL_ITEM_SKU, m.MAI_DESCRIPTION AS TRL_ITEM_DESCRIPTION,'
        || ' lpn.LPN_CODE AS TRL_LPN_CODE, t.TRL_LOT AS TRL_LPI_LOT, t.TRL_SERIAL AS TRL_LPI_SERIAL, t.TRL_QTY,'
        || ' uom.UOM_DESCRIPTION AS TRL_UOM_DESCRIPTION, t.TRL_PRICETAX, t.TRL_DOCUMENT, t.TRL_REF_ID, t.TRL_TASK_ID,'
        || ' tsk.TSK_NAME AS TRL_TASK_NAME, sl.LPN_CODE AS SRC_LPN_CODE, slc.LOCATION_CODE AS SRC_LOCATION,'
        || ' dl.LPN_CODE AS DST_LPN_CODE, dlc.LOCATION_CODE AS DST_LOCATION, t.TRL_REASON, rsn.RSN_NAME,'
        || ' qs.QST_NAME AS TRL_QUALITY_STATE_NAME, t.TRL_PROVIDER_NAME, t.TRL_CUSTOMER_NAME, t.TRL_STORE_NAME,'
        || ' t.TRL_NOTES, t.TRL_DATE_TRACKING, t.TRL_CREATED_BY, t.TRL_CREATED_ON'
        || v_from || ') b ORDER BY ' || v_order || ' OFFSET ' || v_skip
        || CASE WHEN v_take IS NOT NULL THEN ' LIMIT ' || v_take ELSE '' END
      USING p_owner_id, p_depot_id, p_mai_sku, p_mai_description, p_lpn_code, v_start, v_end, p_lpi_lot, p_lpi_serial,
            v_reasons, p_trl_document, p_trl_notes, p_task_id, p_provider, p_customer, p_store;
END $$;

-- ------------------------------------------------------------------------------------------
-- PK_PRINT_DPL.FN_GET_LPNITEM_LABELS: LPN-item labels for the label printer
-- ------------------------------------------------------------------------------------------
-- One label per LPN item of the comma list p_keys that belongs to owner p_owner_id, in the order of
-- the list, as a DPL (Datamax Programming Language) job: LPN code, SKU, description, lot, expiry
-- date, quantity with its unit, and the LPN code as a Code 128 bar code. Column COLUMN_VALUE.
CREATE FUNCTION pk_print_dpl.fn_get_lpnitem_labels(p_owner_id bigint, p_keys varchar)
RETURNS TABLE (column_value varchar)
LANGUAGE plpgsql STABLE AS $$
DECLARE
    c_crlf CONSTANT text := E'\r\n';
BEGIN
    RETURN QUERY
    SELECT CAST(chr(2) || 'L' || c_crlf
           || 'D11' || c_crlf
           || 'H15' || c_crlf
           || '131100002700020' || 'LPN: ' || d.LPN_CODE || c_crlf
           || '121100002400020' || 'SKU: ' || d.SKU || c_crlf
           || '121100002150020' || d.DESCRIPTION || c_crlf
           || '121100001900020' || 'LOTE: ' || d.LOT || '  VENCE: ' || d.EXPIRY || c_crlf
           || '131100001600020' || 'CANT: ' || d.QTY || ' ' || d.UOM || c_crlf
           || '1E3208000300020' || d.LPN_CODE || c_crlf
           || 'Q0001' || c_crlf
           || 'E' || c_crlf AS varchar)
      FROM unnest(pk_invt_main.lpn_id_list(p_keys)) WITH ORDINALITY AS k(ID, N)
      JOIN TIN_LPNITEMS lpi ON lpi.LPI_ID = k.ID AND lpi.LPI_DELETED = 'N'
      JOIN TIN_LPNS lpn ON lpn.LPN_ID = lpi.LPI_LPN_ID AND lpn.LPN_OWNER_ID = p_owner_id
      JOIN TMT_ITEMS m ON m.MAI_ID = lpi.LPI_ITEM_ID
      JOIN TIN_UOMS uom ON uom.UOM_ID = lpi.LPI_UOM_ID
     CROSS JOIN LATERAL (
           SELECT regexp_replace(lpn.LPN_CODE, '[[:cntrl:]]', ' ', 'g') AS LPN_CODE,
                  regexp_replace(m.MAI_SKU, '[[:cntrl:]]', ' ', 'g') AS SKU,
                  regexp_replace(left(coalesce(m.MAI_DESCRIPTION, ''), 40), '[[:cntrl:]]', ' ', 'g') AS DESCRIPTION,
                  regexp_replace(coalesce(lpi.LPI_LOT, ''), '[[:cntrl:]]', ' ', 'g') AS LOT,
                  coalesce(to_char(lpi.LPI_EXPIRY_DATE, 'DD/MM/YYYY'), '') AS EXPIRY,
                  CAST(trim_scale(lpi.LPI_QTY) AS text) AS QTY,
                  regexp_replace(coalesce(uom.UOM_CODE, ''), '[[:cntrl:]]', ' ', 'g') AS UOM) d
     ORDER BY k.N;
END $$;
