-- Stands in for the Oracle packages PK_INVT_INVENTORIES (inventories, their stock copy, counts,
-- count tasks and their lines, task users, results, closing) and PK_UTIL (SP_SEQUENCE_NEXTVAL),
-- as PL/pgSQL functions: procedure PK_X.SP_Y is the function pk_x.sp_y, its OUT parameters come
-- back as the columns of the result row. Procedures with a p_msg answer 'EXIT_SUCCESS' or the
-- error text (and then change nothing); the list procedures answer the SQL text of one page in
-- p_query_result (run by the client as it is, so values are written into it as literals) and the
-- number of rows of all pages in p_count_query.
--
-- How an inventory works here:
-- * Creating it copies the stock of its owner and depot (TIN_INVENTORY_LPNITEMS, the expected
--   quantities); "Actualizar Inventario" (SP_INVENTORY_LPNITEM_COPY) copies it again.
-- * Count tasks (TMT_TASKS of type CI, linked by TIN_INVENTORY_TASKS with their count number
--   1..INVT_COUNTS) list the locations to count (TIN_INVENTORY_TASKLINES). INVT_TYPE: L tasks by
--   location filter, U a user's task, S a task for some items (TSK_DOCUMENT keeps their MAI_IDs).
-- * The terminals write what they count into TIN_INVENTORY_COUNTS (INVC_COUNT = count number);
--   the review form corrects those rows (TIN_INVENTORY_COUNTS_FIX/DELETE/SPLIT).
-- * A stock line is an LPN, item, lot, serial, dates and quality state. Its count n is what the
--   rows of count n add up to; a line nobody found is 0 in count n once a task of count n has
--   counted its location (task line or task complete, CO), else it is not counted (empty).
--   Quantities are in the item's handling unit (packing units count MAI_PACKAGING each).
-- * Of the counts of a line, the final quantity is the one most counts agree on (the latest on a
--   tie), else the last count; MATCHING_COUNTS is how many agree (0 when none do).
-- * Closing (SP_INVC_SETTING) takes per line, by setting type (TIN_INVENTORY_SETTING_TYPES):
--   LAST the last count, MATCH the agreed quantity where two or more counts agree (other lines
--   stay), FINAL the final quantity. The difference to the expected quantity is applied to the
--   stock (LPN items updated or created), written as an LPN setting (TIN_LPN_SETTINGS, closed,
--   one line per change) and as movements (IST input setting, OST output setting); then open
--   tasks are canceled and the inventory is closed (CO) with its setting. SP_INVC_SETTING_SIM
--   works out the same lines into TIN_INVT_SETTINGLINES_SIM without touching anything else.

-- ------------------------------------------------------------------------------------------
-- Helpers of the package
-- ------------------------------------------------------------------------------------------

-- Ids of a comma list ("12, 15,20"); blanks are skipped.
CREATE FUNCTION pk_invt_inventories.fn_ids(p_list varchar) RETURNS bigint[]
LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
    v_item text;
    v_ids bigint[] := '{}';
BEGIN
    FOREACH v_item IN ARRAY string_to_array(coalesce(p_list, ''), ',') LOOP
        v_item := trim(v_item);
        CONTINUE WHEN v_item = '';
        IF v_item !~ '^[0-9]+$' THEN
            RAISE EXCEPTION 'Identificador no valido: %', v_item;
        END IF;
        v_ids := v_ids || CAST(v_item AS bigint);
    END LOOP;
    RETURN v_ids;
END $$;

-- Units of the item's handling unit in one p_uom_id (the packing unit holds MAI_PACKAGING).
CREATE FUNCTION pk_invt_inventories.fn_factor(p_item_id bigint, p_uom_id bigint) RETURNS numeric
LANGUAGE sql STABLE AS $$
    SELECT coalesce((SELECT CASE WHEN p_uom_id = m.MAI_UOM_PACKING_ID AND p_uom_id <> m.MAI_UOM_HANDLING_ID
                                 THEN coalesce(nullif(m.MAI_PACKAGING, 0), 1) ELSE 1 END
                       FROM TMT_ITEMS m WHERE m.MAI_ID = p_item_id), 1)
$$;

-- ORDER BY list from a grid's sort ("COLUMN ASC", "A DESC, B"): only names among p_columns are
-- taken; p_default is used when none is, and always closes the list so that pages are stable.
CREATE FUNCTION pk_invt_inventories.fn_order_by(p_sort varchar, p_columns varchar[], p_default varchar)
RETURNS text LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
    v_item text;
    v_parts text[];
    v_list text[] := '{}';
BEGIN
    FOREACH v_item IN ARRAY string_to_array(coalesce(p_sort, ''), ',') LOOP
        v_parts := regexp_match(v_item, '^\s*([A-Za-z_][A-Za-z0-9_]*)(\s+(ASC|DESC))?\s*$', 'i');
        CONTINUE WHEN v_parts IS NULL OR NOT upper(v_parts[1]) = ANY(p_columns);
        v_list := v_list || (upper(v_parts[1]) || ' ' || coalesce(upper(v_parts[3]), 'ASC'));
    END LOOP;
    RETURN ' ORDER BY ' || array_to_string(v_list || CAST(p_default AS text), ', ');
END $$;

-- LIMIT/OFFSET of a page: p_skip rows skipped, then p_take rows (all when empty or 0).
CREATE FUNCTION pk_invt_inventories.fn_page(p_skip numeric, p_take numeric) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
    SELECT CASE WHEN coalesce(p_take, 0) > 0 THEN ' LIMIT ' || trunc(p_take) ELSE '' END
           || ' OFFSET ' || greatest(trunc(coalesce(p_skip, 0)), 0)
$$;

-- SQL text of one page of the rows that p_from (" FROM ..." with its WHERE) gives, with columns
-- p_columns, sorted by the grid's sort (fn_order_by); and the number of all those rows.
CREATE FUNCTION pk_invt_inventories.fn_page_query(p_columns varchar[], p_from text, p_sort_expression varchar,
                                                  p_default varchar, p_skip numeric, p_take numeric,
                                                  OUT p_query_result varchar, OUT p_count_query numeric)
LANGUAGE plpgsql STABLE AS $$
BEGIN
    EXECUTE 'SELECT count(*)' || p_from INTO p_count_query;
    p_query_result := 'SELECT ' || array_to_string(p_columns, ', ') || p_from
        || pk_invt_inventories.fn_order_by(p_sort_expression, p_columns, p_default)
        || pk_invt_inventories.fn_page(p_skip, p_take);
END $$;

-- Whether p_value is in p_spec: numbers and ranges separated by commas ("1,3-5", "4-", "-2");
-- an empty spec takes every value.
CREATE FUNCTION pk_invt_inventories.fn_in_ranges(p_value integer, p_spec varchar) RETURNS boolean
LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
    v_item text;
    v_bounds text[];
    v_any boolean := false;
BEGIN
    FOREACH v_item IN ARRAY string_to_array(coalesce(p_spec, ''), ',') LOOP
        v_item := trim(v_item);
        CONTINUE WHEN v_item = '';
        v_any := true;
        v_bounds := regexp_match(v_item, '^([0-9]*)\s*-\s*([0-9]*)$');
        IF v_bounds IS NOT NULL THEN
            IF (v_bounds[1] = '' OR p_value >= CAST(v_bounds[1] AS integer))
               AND (v_bounds[2] = '' OR p_value <= CAST(v_bounds[2] AS integer)) THEN
                RETURN true;
            END IF;
        ELSIF v_item ~ '^[0-9]+$' THEN
            IF p_value = CAST(v_item AS integer) THEN
                RETURN true;
            END IF;
        ELSE
            RAISE EXCEPTION 'Filtro de ubicaciones no valido: %', v_item;
        END IF;
    END LOOP;
    RETURN NOT v_any;
END $$;

-- Whether a location filter "lanes;column;P/I;height;depth" is empty in every part.
CREATE FUNCTION pk_invt_inventories.fn_filter_empty(p_locations varchar) RETURNS boolean
LANGUAGE sql IMMUTABLE AS $$
    SELECT trim(translate(coalesce(p_locations, ''), ';', '')) = ''
$$;

-- Rack positions of the depot that match a location filter "lanes;column;P/I;height;depth":
-- lanes a comma list of lane codes, column/height/depth numbers and ranges (fn_in_ranges), P even
-- and I odd columns; an empty part takes all.
CREATE FUNCTION pk_invt_inventories.fn_rack_positions(p_depot_id numeric, p_locations varchar)
RETURNS TABLE (location_type varchar, location_id bigint, location_code varchar, lane_code varchar,
               rcp_column integer, rcp_height integer, rcp_depth integer)
LANGUAGE plpgsql STABLE AS $$
DECLARE
    v_parts text[] := string_to_array(coalesce(p_locations, ''), ';');
    v_lanes text[];
    v_parity text := upper(trim(coalesce(v_parts[3], '')));
BEGIN
    SELECT coalesce(array_agg(upper(trim(x))) FILTER (WHERE trim(x) <> ''), '{}') INTO v_lanes
      FROM unnest(string_to_array(coalesce(v_parts[1], ''), ',')) AS x;
    IF v_parity NOT IN ('', 'P', 'I') THEN
        RAISE EXCEPTION 'Filtro de ubicaciones no valido: %', v_parity;
    END IF;
    RETURN QUERY
    SELECT CAST('RCP' AS varchar), r.RCP_ID, r.RCP_CODE, l.LAN_CODE, CAST(r.RCP_COLUMN AS integer),
           CAST(r.RCP_HEIGHT AS integer), CAST(r.RCP_DEPTH AS integer)
      FROM TLY_RACK_POSITIONS r
      JOIN TLY_LANES l ON l.LAN_ID = r.RCP_LANE_ID
      JOIN TLY_SECTIONS s ON s.SEC_ID = l.LAN_SECTION_ID
     WHERE s.SEC_DEPOT_ID = p_depot_id
       AND r.RCP_DELETED = 'N' AND l.LAN_DELETED = 'N' AND s.SEC_DELETED = 'N'
       AND (cardinality(v_lanes) = 0 OR upper(l.LAN_CODE) = ANY(v_lanes))
       AND pk_invt_inventories.fn_in_ranges(r.RCP_COLUMN, v_parts[2])
       AND (v_parity = '' OR (v_parity = 'P') = (r.RCP_COLUMN % 2 = 0))
       AND pk_invt_inventories.fn_in_ranges(r.RCP_HEIGHT, v_parts[4])
       AND pk_invt_inventories.fn_in_ranges(r.RCP_DEPTH, v_parts[5]);
END $$;

-- Lines of the inventory task p_invt_task_id (TIN_INVENTORY_TASKS.INVT_ID) whose location matches
-- the filter: LOCATION_CODE, and LOCATION_ID = the task line id. Locations that are not rack
-- positions only show with an empty filter.
CREATE FUNCTION pk_invt_inventories.fn_task_locations(p_invt_task_id numeric, p_depot_id numeric, p_locations varchar)
RETURNS TABLE (location_code varchar, location_id bigint)
LANGUAGE sql STABLE AS $$
    SELECT loc.LOCATION_CODE, tl.INTL_ID
      FROM TIN_INVENTORY_TASKLINES tl
      JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = tl.INTL_LOCATION_TYPE AND loc.LOCATION_ID = tl.INTL_LOCATION_ID
     WHERE tl.INTL_INVT_ID = p_invt_task_id
       AND loc.DEPOT_ID = p_depot_id
       AND (pk_invt_inventories.fn_filter_empty(p_locations)
            OR (tl.INTL_LOCATION_TYPE = 'RCP'
                AND tl.INTL_LOCATION_ID IN (SELECT r.location_id
                                              FROM pk_invt_inventories.fn_rack_positions(p_depot_id, p_locations) r)))
$$;

-- The open inventory p_inventory_id, locked; raises when it does not exist or is closed.
CREATE FUNCTION pk_invt_inventories.fn_open_inventory(p_inventory_id numeric) RETURNS TIN_INVENTORIES
LANGUAGE plpgsql AS $$
DECLARE
    v_inv TIN_INVENTORIES;
BEGIN
    SELECT * INTO v_inv FROM TIN_INVENTORIES
     WHERE INVT_ID = p_inventory_id AND INVT_DELETED = 'N' FOR UPDATE;
    IF NOT FOUND THEN
        RAISE EXCEPTION 'El inventario % no existe', p_inventory_id;
    END IF;
    IF v_inv.INVT_STATE = 'CO' THEN
        RAISE EXCEPTION 'El inventario % esta cerrado', p_inventory_id;
    END IF;
    RETURN v_inv;
END $$;

-- Copies the current stock of the inventory's owner and depot as its expected stock (replacing
-- an earlier copy); returns the number of lines.
CREATE FUNCTION pk_invt_inventories.fn_copy_stock(p_inventory_id bigint, p_username varchar) RETURNS integer
LANGUAGE plpgsql AS $$
DECLARE
    v_rows integer;
BEGIN
    DELETE FROM TIN_INVENTORY_LPNITEMS WHERE INVL_INVENTORY_ID = p_inventory_id;
    INSERT INTO TIN_INVENTORY_LPNITEMS (INVL_INVENTORY_ID, INVL_LPI_ID, INVL_LPN_ID, INVL_LOCATION_TYPE, INVL_LOCATION_ID,
                                        INVL_ITEM_ID, INVL_ITEM_PRICE, INVL_ITEM_QA_STATE_ID, INVL_ITEM_LOT,
                                        INVL_ITEM_CREATED_DATE, INVL_ITEM_EXPIRY_DATE, INVL_ITEM_SERIAL, INVL_ITEM_WEIGHT,
                                        INVL_QTY, INVL_QTY_BOOKED, INVL_UOM_ID, INVL_PRICE, INVL_TAXES, INVL_PRICETAX,
                                        INVL_CREATED_BY)
    SELECT i.INVT_ID, lpi.LPI_ID, lpn.LPN_ID, lpn.LPN_LOCATION_TYPE, coalesce(lpn.LPN_LOCATION_ID, 0),
           lpi.LPI_ITEM_ID, m.MAI_PRICE, lpi.LPI_QA_STATE_ID, lpi.LPI_LOT,
           lpi.LPI_CREATED_DATE, lpi.LPI_EXPIRY_DATE, lpi.LPI_SERIAL, lpi.LPI_WEIGHT,
           lpi.LPI_QTY, lpi.LPI_QTY_BOOKING, lpi.LPI_UOM_ID, v.price, trim_scale(v.price * m.MAI_TAXES / 100),
           trim_scale(v.price + v.price * m.MAI_TAXES / 100), p_username
      FROM TIN_INVENTORIES i
      JOIN TIN_LPNS lpn ON lpn.LPN_OWNER_ID = i.INVT_OWNER_ID AND lpn.LPN_DEPOT_ID = i.INVT_DEPOT_ID AND lpn.LPN_DELETED = 'N'
      JOIN TIN_LPNITEMS lpi ON lpi.LPI_LPN_ID = lpn.LPN_ID AND lpi.LPI_DELETED = 'N' AND lpi.LPI_QTY > 0
      JOIN TMT_ITEMS m ON m.MAI_ID = lpi.LPI_ITEM_ID
      CROSS JOIN LATERAL (SELECT lpi.LPI_QTY * pk_invt_inventories.fn_factor(lpi.LPI_ITEM_ID, lpi.LPI_UOM_ID) * m.MAI_PRICE AS price) v
     WHERE i.INVT_ID = p_inventory_id
     ORDER BY lpn.LPN_CODE, lpi.LPI_ID;
    GET DIAGNOSTICS v_rows = ROW_COUNT;
    RETURN v_rows;
END $$;

-- Whether a task of the inventory covers the location (and, for an item task, the item): of
-- count p_count (any when NULL); with p_counted only where the task line or the task is complete.
CREATE FUNCTION pk_invt_inventories.fn_in_task(p_inventory_id numeric, p_count integer, p_counted boolean,
                                               p_location_type text, p_location_id bigint, p_item_id bigint)
RETURNS boolean LANGUAGE sql STABLE AS $$
    SELECT EXISTS (
        SELECT 1
          FROM TIN_INVENTORY_TASKLINES tl
          JOIN TIN_INVENTORY_TASKS it ON it.INVT_ID = tl.INTL_INVT_ID
          JOIN TMT_TASKS t ON t.TSK_ID = it.INVT_TASK_ID
         WHERE tl.INTL_INVENTORY_ID = p_inventory_id
           AND tl.INTL_LOCATION_TYPE = p_location_type AND tl.INTL_LOCATION_ID = p_location_id
           AND (p_count IS NULL OR it.INVT_COUNT = p_count)
           AND (NOT p_counted OR tl.INTL_STATE = 'CO' OR t.TSK_STATE = 'CO')
           AND (coalesce(it.INVT_TYPE, '') <> 'S' OR p_item_id = ANY(pk_invt_inventories.fn_ids(t.TSK_DOCUMENT))))
$$;

-- The figures of a line's counts 1..4: how many were made, how many agree on the final quantity
-- (0 when none agree), which count gave it, the final quantity and the last count's quantity.
CREATE FUNCTION pk_invt_inventories.fn_count_figures(p_q1 numeric, p_q2 numeric, p_q3 numeric, p_q4 numeric,
    OUT qty_counts integer, OUT matching_counts integer, OUT selected_count integer, OUT final_qty numeric,
    OUT last_qty numeric)
LANGUAGE sql IMMUTABLE AS $$
    WITH c AS (SELECT v, CAST(n AS integer) AS n FROM unnest(ARRAY[p_q1, p_q2, p_q3, p_q4]) WITH ORDINALITY AS u(v, n)
                WHERE v IS NOT NULL),
         g AS (SELECT v, CAST(count(*) AS integer) AS k, max(n) AS latest FROM c GROUP BY v
                ORDER BY count(*) DESC, max(n) DESC LIMIT 1)
    SELECT CAST((SELECT count(*) FROM c) AS integer),
           coalesce((SELECT CASE WHEN g.k >= 2 THEN g.k ELSE 0 END FROM g), 0),
           (SELECT g.latest FROM g),
           (SELECT g.v FROM g),
           (SELECT c.v FROM c ORDER BY c.n DESC LIMIT 1)
$$;

-- Results of the inventory, one row per stock line (see the top of the file): the lines of the
-- expected stock that its tasks cover or that were counted, and every counted line. INVL_QTY is
-- the expected quantity, QTY_COUNT_n the quantity of count n.
CREATE FUNCTION pk_invt_inventories.fn_results(p_inventory_id numeric)
RETURNS TABLE (invc_inventory_id bigint, invc_lpn_id bigint, invc_lpn_code varchar, invc_location_type varchar,
               invc_location_id bigint, invc_location varchar, invc_item_id bigint, invc_item_sku varchar,
               invc_item_description varchar, invc_item_price numeric, invc_item_taxes numeric,
               invc_item_lot varchar, invc_item_created_date timestamp(0), invc_item_expiry_date timestamp(0),
               invc_item_serial varchar, invc_item_weight numeric, invc_item_qa_state_id bigint,
               invc_item_qa_state_name varchar, invc_uom_id bigint, invc_uom_description varchar,
               invl_lpi_id bigint, invl_qty numeric, qty_count_1 numeric, qty_count_2 numeric, qty_count_3 numeric,
               qty_count_4 numeric, qty_counts integer, matching_counts integer, selected_count integer,
               invc_qty_final numeric, invc_qty_last numeric)
LANGUAGE sql STABLE AS $$
    WITH rows AS (
        SELECT 'S' AS src, l.INVL_LPN_ID AS lpn_id, l.INVL_ITEM_ID AS item_id, l.INVL_ITEM_LOT AS lot,
               l.INVL_ITEM_SERIAL AS serial, l.INVL_ITEM_EXPIRY_DATE AS expiry, l.INVL_ITEM_CREATED_DATE AS created,
               l.INVL_ITEM_QA_STATE_ID AS qa, l.INVL_LOCATION_TYPE AS loc_type, l.INVL_LOCATION_ID AS loc_id,
               l.INVL_LPI_ID AS lpi_id, l.INVL_ITEM_WEIGHT AS weight, CAST(NULL AS bigint) AS n, l.INVL_ID AS row_id,
               l.INVL_QTY * pk_invt_inventories.fn_factor(l.INVL_ITEM_ID, l.INVL_UOM_ID) AS qty
          FROM TIN_INVENTORY_LPNITEMS l
         WHERE l.INVL_INVENTORY_ID = p_inventory_id
        UNION ALL
        SELECT 'C', c.INVC_LPN_ID, c.INVC_ITEM_ID, c.INVC_ITEM_LOT, c.INVC_ITEM_SERIAL, c.INVC_ITEM_EXPIRY_DATE,
               c.INVC_ITEM_CREATED_DATE, c.INVC_ITEM_QA_STATE_ID, c.INVC_LOCATION_TYPE, c.INVC_LOCATION_ID,
               c.INVC_LPI_ID, c.INVC_ITEM_WEIGHT, c.INVC_COUNT, c.INVC_ID,
               c.INVC_QTY * pk_invt_inventories.fn_factor(c.INVC_ITEM_ID, c.INVC_UOM_ID)
          FROM TIN_INVENTORY_COUNTS c
         WHERE c.INVC_INVENTORY_ID = p_inventory_id AND c.INVC_DELETED = 'N'),
    lines AS (
        SELECT lpn_id, item_id, lot, serial, expiry, created, qa,
               sum(qty) FILTER (WHERE src = 'S') AS expected,
               min(lpi_id) FILTER (WHERE src = 'S') AS snap_lpi_id,
               min(loc_type) FILTER (WHERE src = 'S') AS snap_loc_type,
               min(loc_id) FILTER (WHERE src = 'S') AS snap_loc_id,
               (array_agg(loc_type ORDER BY n DESC, row_id DESC) FILTER (WHERE src = 'C'))[1] AS cnt_loc_type,
               (array_agg(loc_id ORDER BY n DESC, row_id DESC) FILTER (WHERE src = 'C'))[1] AS cnt_loc_id,
               (array_agg(weight ORDER BY src, n DESC, row_id DESC) FILTER (WHERE weight IS NOT NULL))[1] AS weight,
               sum(qty) FILTER (WHERE src = 'C' AND n = 1) AS c1,
               sum(qty) FILTER (WHERE src = 'C' AND n = 2) AS c2,
               sum(qty) FILTER (WHERE src = 'C' AND n = 3) AS c3,
               sum(qty) FILTER (WHERE src = 'C' AND n = 4) AS c4
          FROM rows
         GROUP BY lpn_id, item_id, lot, serial, expiry, created, qa),
    counted AS (
        SELECT s.*,
               coalesce(s.c1, CASE WHEN s.expected IS NOT NULL AND pk_invt_inventories.fn_in_task(p_inventory_id, 1, true, s.snap_loc_type, s.snap_loc_id, s.item_id) THEN 0 END) AS q1,
               coalesce(s.c2, CASE WHEN s.expected IS NOT NULL AND pk_invt_inventories.fn_in_task(p_inventory_id, 2, true, s.snap_loc_type, s.snap_loc_id, s.item_id) THEN 0 END) AS q2,
               coalesce(s.c3, CASE WHEN s.expected IS NOT NULL AND pk_invt_inventories.fn_in_task(p_inventory_id, 3, true, s.snap_loc_type, s.snap_loc_id, s.item_id) THEN 0 END) AS q3,
               coalesce(s.c4, CASE WHEN s.expected IS NOT NULL AND pk_invt_inventories.fn_in_task(p_inventory_id, 4, true, s.snap_loc_type, s.snap_loc_id, s.item_id) THEN 0 END) AS q4
          FROM lines s)
    SELECT CAST(p_inventory_id AS bigint), s.lpn_id, lpn.LPN_CODE, coalesce(s.cnt_loc_type, s.snap_loc_type),
           coalesce(s.cnt_loc_id, s.snap_loc_id), loc.LOCATION_CODE, s.item_id, m.MAI_SKU, m.MAI_DESCRIPTION,
           m.MAI_PRICE, m.MAI_TAXES, s.lot, s.created, s.expiry, s.serial, s.weight, s.qa, qs.QST_NAME,
           m.MAI_UOM_HANDLING_ID, uom.UOM_DESCRIPTION, s.snap_lpi_id, s.expected, s.q1, s.q2, s.q3, s.q4,
           f.qty_counts, f.matching_counts, f.selected_count, f.final_qty, f.last_qty
      FROM counted s
      CROSS JOIN LATERAL pk_invt_inventories.fn_count_figures(s.q1, s.q2, s.q3, s.q4) f
      JOIN TIN_LPNS lpn ON lpn.LPN_ID = s.lpn_id
      JOIN TMT_ITEMS m ON m.MAI_ID = s.item_id
      JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = s.qa
      JOIN TIN_UOMS uom ON uom.UOM_ID = m.MAI_UOM_HANDLING_ID
      LEFT JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = coalesce(s.cnt_loc_type, s.snap_loc_type)
                                      AND loc.LOCATION_ID = coalesce(s.cnt_loc_id, s.snap_loc_id)
     WHERE f.qty_counts > 0
        OR pk_invt_inventories.fn_in_task(p_inventory_id, NULL, false, s.snap_loc_type, s.snap_loc_id, s.item_id)
$$;

-- Counts of the inventory, one row per counted location, LPN and item: the expected quantity of
-- that LPN and item, the quantity of each count and their figures; lot, dates, serial, weight and
-- quality state as the latest count row gives them.
CREATE FUNCTION pk_invt_inventories.fn_counts(p_inventory_id numeric)
RETURNS TABLE (invc_inventory_id bigint, invc_lpn_id bigint, invc_lpn_code varchar, invc_location_type varchar,
               invc_location_id bigint, invc_location varchar, invc_item_id bigint, invc_item_sku varchar,
               invc_item_description varchar, invc_item_lot varchar, invc_item_created_date timestamp(0),
               invc_item_expiry_date timestamp(0), invc_item_serial varchar, invc_item_weight numeric,
               invc_item_qa_state_id bigint, invc_item_qa_state_name varchar, invc_uom_id bigint,
               invc_uom_description varchar, invl_qty numeric, qty_count_1 numeric, qty_count_2 numeric,
               qty_count_3 numeric, qty_count_4 numeric, qty_counts integer, matching_counts integer,
               selected_count integer, invc_qty_final numeric)
LANGUAGE sql STABLE AS $$
    WITH g AS (
        SELECT c.INVC_LOCATION_TYPE AS loc_type, c.INVC_LOCATION_ID AS loc_id, c.INVC_LPN_ID AS lpn_id,
               c.INVC_ITEM_ID AS item_id,
               (array_agg(c.INVC_ID ORDER BY c.INVC_COUNT DESC, c.INVC_ID DESC))[1] AS latest_id,
               sum(c.INVC_QTY * pk_invt_inventories.fn_factor(c.INVC_ITEM_ID, c.INVC_UOM_ID)) FILTER (WHERE c.INVC_COUNT = 1) AS q1,
               sum(c.INVC_QTY * pk_invt_inventories.fn_factor(c.INVC_ITEM_ID, c.INVC_UOM_ID)) FILTER (WHERE c.INVC_COUNT = 2) AS q2,
               sum(c.INVC_QTY * pk_invt_inventories.fn_factor(c.INVC_ITEM_ID, c.INVC_UOM_ID)) FILTER (WHERE c.INVC_COUNT = 3) AS q3,
               sum(c.INVC_QTY * pk_invt_inventories.fn_factor(c.INVC_ITEM_ID, c.INVC_UOM_ID)) FILTER (WHERE c.INVC_COUNT = 4) AS q4
          FROM TIN_INVENTORY_COUNTS c
         WHERE c.INVC_INVENTORY_ID = p_inventory_id AND c.INVC_DELETED = 'N'
         GROUP BY c.INVC_LOCATION_TYPE, c.INVC_LOCATION_ID, c.INVC_LPN_ID, c.INVC_ITEM_ID)
    SELECT CAST(p_inventory_id AS bigint), g.lpn_id, lpn.LPN_CODE, g.loc_type, g.loc_id, loc.LOCATION_CODE,
           g.item_id, m.MAI_SKU, m.MAI_DESCRIPTION, c.INVC_ITEM_LOT, c.INVC_ITEM_CREATED_DATE,
           c.INVC_ITEM_EXPIRY_DATE, c.INVC_ITEM_SERIAL, c.INVC_ITEM_WEIGHT, c.INVC_ITEM_QA_STATE_ID, qs.QST_NAME,
           m.MAI_UOM_HANDLING_ID, uom.UOM_DESCRIPTION,
           (SELECT sum(l.INVL_QTY * pk_invt_inventories.fn_factor(l.INVL_ITEM_ID, l.INVL_UOM_ID))
              FROM TIN_INVENTORY_LPNITEMS l
             WHERE l.INVL_INVENTORY_ID = p_inventory_id AND l.INVL_LPN_ID = g.lpn_id AND l.INVL_ITEM_ID = g.item_id),
           g.q1, g.q2, g.q3, g.q4, f.qty_counts, f.matching_counts, f.selected_count, f.final_qty
      FROM g
      CROSS JOIN LATERAL pk_invt_inventories.fn_count_figures(g.q1, g.q2, g.q3, g.q4) f
      JOIN TIN_INVENTORY_COUNTS c ON c.INVC_ID = g.latest_id
      JOIN TIN_LPNS lpn ON lpn.LPN_ID = g.lpn_id
      JOIN TMT_ITEMS m ON m.MAI_ID = g.item_id
      JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = c.INVC_ITEM_QA_STATE_ID
      JOIN TIN_UOMS uom ON uom.UOM_ID = m.MAI_UOM_HANDLING_ID
      LEFT JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = g.loc_type AND loc.LOCATION_ID = g.loc_id
$$;

-- Code (LAST, MATCH, FINAL) of setting type p_setting_type_id; raises for another.
CREATE FUNCTION pk_invt_inventories.fn_setting_code(p_setting_type_id numeric) RETURNS varchar
LANGUAGE plpgsql STABLE AS $$
DECLARE
    v_code varchar;
BEGIN
    SELECT INST_CODE INTO v_code FROM TIN_INVENTORY_SETTING_TYPES
     WHERE INST_ID = p_setting_type_id AND INST_DELETED = 'N';
    IF v_code IS NULL OR v_code NOT IN ('LAST', 'MATCH', 'FINAL') THEN
        RAISE EXCEPTION 'El tipo de ajuste % no existe', coalesce(CAST(p_setting_type_id AS text), '(vacio)');
    END IF;
    RETURN v_code;
END $$;

-- The stock changes closing the inventory with setting type p_setting_type_id makes: per result
-- line the quantity the type takes (LAST, MATCH, FINAL), less the expected one, applied to the
-- current LPN item (LPI_ID, NULL for stock to create). Quantities before and after are the
-- current stock in the handling unit; the stock never goes below 0. Lines without change drop.
CREATE FUNCTION pk_invt_inventories.fn_setting_lines(p_inventory_id numeric, p_setting_type_id numeric)
RETURNS TABLE (location_type varchar, location_id bigint, location_code varchar, lpn_id bigint, lpn_code varchar,
               lpi_id bigint, item_id bigint, item_sku varchar, item_description varchar, item_price numeric,
               item_lot varchar, item_expiry_date timestamp(0), item_created_date timestamp(0), item_serial varchar,
               item_weight numeric, qa_state_id bigint, qa_state_name varchar, qty_before numeric, qty numeric,
               qty_after numeric, uom_id bigint, uom_description varchar, price numeric, taxes numeric,
               pricetax numeric, packaging numeric)
LANGUAGE plpgsql STABLE AS $$
DECLARE
    v_code varchar := pk_invt_inventories.fn_setting_code(p_setting_type_id);
BEGIN
    RETURN QUERY
    WITH t AS (
        SELECT r.*,
               CASE v_code WHEN 'LAST' THEN r.invc_qty_last
                           WHEN 'MATCH' THEN CASE WHEN r.matching_counts >= 2 THEN r.invc_qty_final END
                           ELSE r.invc_qty_final END AS target
          FROM pk_invt_inventories.fn_results(p_inventory_id) r),
    cur AS (
        SELECT t.*, lpi.LPI_ID AS cur_lpi_id,
               coalesce(lpi.LPI_QTY * pk_invt_inventories.fn_factor(lpi.LPI_ITEM_ID, lpi.LPI_UOM_ID), 0) AS before,
               t.target - coalesce(t.invl_qty, 0) AS diff
          FROM t
          LEFT JOIN LATERAL (
               SELECT x.* FROM TIN_LPNITEMS x
                WHERE x.LPI_DELETED = 'N'
                  AND (x.LPI_ID = t.invl_lpi_id
                       OR (x.LPI_LPN_ID = t.invc_lpn_id AND x.LPI_ITEM_ID = t.invc_item_id
                           AND x.LPI_QA_STATE_ID = t.invc_item_qa_state_id
                           AND x.LPI_LOT IS NOT DISTINCT FROM t.invc_item_lot
                           AND x.LPI_SERIAL IS NOT DISTINCT FROM t.invc_item_serial
                           AND x.LPI_EXPIRY_DATE IS NOT DISTINCT FROM t.invc_item_expiry_date
                           AND x.LPI_CREATED_DATE IS NOT DISTINCT FROM t.invc_item_created_date))
                ORDER BY (x.LPI_ID = t.invl_lpi_id) DESC, x.LPI_ID
                LIMIT 1) lpi ON true
         WHERE t.target IS NOT NULL AND t.target <> coalesce(t.invl_qty, 0)),
    chg AS (
        SELECT c.*, greatest(c.before + c.diff, 0) AS after FROM cur c)
    SELECT c.invc_location_type, c.invc_location_id, c.invc_location, c.invc_lpn_id, c.invc_lpn_code, c.cur_lpi_id,
           c.invc_item_id, c.invc_item_sku, c.invc_item_description, c.invc_item_price, c.invc_item_lot,
           c.invc_item_expiry_date, c.invc_item_created_date, c.invc_item_serial, c.invc_item_weight,
           c.invc_item_qa_state_id, c.invc_item_qa_state_name, c.before, c.after - c.before, c.after,
           c.invc_uom_id, c.invc_uom_description,
           (c.after - c.before) * c.invc_item_price,
           trim_scale((c.after - c.before) * c.invc_item_price * c.invc_item_taxes / 100),
           trim_scale((c.after - c.before) * c.invc_item_price * (1 + c.invc_item_taxes / 100)),
           m.MAI_PACKAGING
      FROM chg c
      JOIN TMT_ITEMS m ON m.MAI_ID = c.invc_item_id
     WHERE c.after <> c.before
     ORDER BY c.invc_location, c.invc_lpn_code, c.invc_item_sku, c.invc_item_lot;
END $$;

-- The LPN item that a count row is of: on its LPN, of its item, lot, serial and quality state.
CREATE FUNCTION pk_invt_inventories.fn_match_lpi(p_lpn_id bigint, p_item_id bigint, p_lot varchar, p_serial varchar, p_qa bigint)
RETURNS bigint LANGUAGE sql STABLE AS $$
    SELECT min(x.LPI_ID) FROM TIN_LPNITEMS x
     WHERE x.LPI_LPN_ID = p_lpn_id AND x.LPI_ITEM_ID = p_item_id AND x.LPI_DELETED = 'N'
       AND x.LPI_LOT IS NOT DISTINCT FROM p_lot AND x.LPI_SERIAL IS NOT DISTINCT FROM p_serial
       AND x.LPI_QA_STATE_ID = p_qa
$$;

-- A number written by the client ("12", "2.5", "2,5", "1.234,5").
CREATE FUNCTION pk_invt_inventories.fn_to_number(p_text varchar) RETURNS numeric
LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
    v text := replace(trim(coalesce(p_text, '')), ' ', '');
    v_dec text;
BEGIN
    IF v = '' THEN
        RETURN NULL;
    END IF;
    -- The last of '.' and ',' is the decimal mark; the other groups thousands.
    v_dec := substring(v FROM '([.,])[0-9]*$');
    IF v_dec = ',' THEN
        v := replace(replace(v, '.', ''), ',', '.');
    ELSIF v_dec = '.' THEN
        v := replace(v, ',', '');
    END IF;
    IF v !~ '^[-+]?[0-9]*\.?[0-9]+$' THEN
        RAISE EXCEPTION 'Valor numerico no valido: %', p_text;
    END IF;
    RETURN CAST(v AS numeric);
END $$;

-- A date written by the client: ISO (yyyy-MM-dd) or as a .NET date converts to text, day first
-- ("15/12/2024", "15/12/2024 0:00:00", "15/12/2024 12:00:00 a. m.") unless the text shows the
-- month first: a second number over 12, an AM/PM time, or the invariant "MM/dd/yyyy HH:mm:ss".
CREATE FUNCTION pk_invt_inventories.fn_to_date(p_text varchar) RETURNS timestamp(0)
LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
    v text := trim(coalesce(p_text, ''));
    p text[];
    a integer;
    b integer;
BEGIN
    IF v = '' THEN
        RETURN NULL;
    END IF;
    p := regexp_match(v, '^([0-9]{4})-([0-9]{1,2})-([0-9]{1,2})');
    IF p IS NOT NULL THEN
        RETURN make_date(CAST(p[1] AS integer), CAST(p[2] AS integer), CAST(p[3] AS integer));
    END IF;
    p := regexp_match(v, '^([0-9]{1,2})[/.-]([0-9]{1,2})[/.-]([0-9]{4})(\s+([0-9]{1,2}):[0-9]{2}(:[0-9]{2})?\s*(.*))?$');
    IF p IS NULL THEN
        RAISE EXCEPTION 'Fecha no valida: %', p_text;
    END IF;
    a := CAST(p[1] AS integer);
    b := CAST(p[2] AS integer);
    IF a <= 12 AND (b > 12 OR upper(coalesce(p[7], '')) IN ('AM', 'PM')
                    OR (length(coalesce(p[5], '')) = 2 AND coalesce(p[7], '') = '' AND length(p[1]) = 2 AND length(p[2]) = 2)) THEN
        RETURN make_date(CAST(p[3] AS integer), a, b);
    END IF;
    RETURN make_date(CAST(p[3] AS integer), b, a);
EXCEPTION WHEN datetime_field_overflow OR invalid_datetime_format THEN
    RAISE EXCEPTION 'Fecha no valida: %', p_text;
END $$;

-- A new count task of the inventory (TMT_TASKS of type CI, pending, and its TIN_INVENTORY_TASKS
-- row); returns the inventory task id.
CREATE FUNCTION pk_invt_inventories.fn_new_task(p_inv TIN_INVENTORIES, p_count integer, p_type text,
                                                p_user_id numeric, p_description text, p_document text,
                                                p_username text)
RETURNS bigint LANGUAGE plpgsql AS $$
DECLARE
    v_task_id bigint;
    v_invt_task_id bigint;
BEGIN
    INSERT INTO TMT_TASKS (TSK_NAME, TSK_TYPE_ID, TSK_OWNER_ID, TSK_DEPOT_ID, TSK_PRIORITY, TSK_STATE, TSK_USER_ID,
                           TSK_CREATED_BY, TSK_MODIFIED_BY, TSK_DESCRIPTION, TSK_LINES, TSK_DOCUMENT, TSK_DATE)
    VALUES (p_inv.INVT_NAME, (SELECT TTT_ID FROM TMT_TASK_TYPES WHERE TTT_CODE = 'CI'), p_inv.INVT_OWNER_ID,
            p_inv.INVT_DEPOT_ID, 1, 'PE', p_user_id, p_username, p_username, p_description, 0, p_document,
            LOCALTIMESTAMP(0))
    RETURNING TSK_ID INTO v_task_id;
    INSERT INTO TIN_INVENTORY_TASKS (INVT_INVENTORY_ID, INVT_TASK_ID, INVT_COUNT, INVT_TYPE, INVT_CURRENT_LINE, INVT_CREATED_BY)
    VALUES (p_inv.INVT_ID, v_task_id, p_count, p_type, 0, p_username)
    RETURNING INVT_ID INTO v_invt_task_id;
    RETURN v_invt_task_id;
END $$;

-- Adds the given locations to the inventory task as its next lines, leaving out those the task
-- or another task of the same count already has; returns how many were added.
CREATE FUNCTION pk_invt_inventories.fn_add_lines(p_invt_task_id bigint, p_location_types varchar[], p_location_ids bigint[],
                                                 p_username varchar)
RETURNS integer LANGUAGE plpgsql AS $$
DECLARE
    v_it TIN_INVENTORY_TASKS;
    v_rows integer;
BEGIN
    SELECT * INTO v_it FROM TIN_INVENTORY_TASKS WHERE INVT_ID = p_invt_task_id;
    INSERT INTO TIN_INVENTORY_TASKLINES (INTL_INVENTORY_ID, INTL_INVT_ID, INTL_TASK_ID, INTL_LINE, INTL_LOCATION_TYPE,
                                         INTL_LOCATION_ID, INTL_STATE, INTL_CREATED_BY)
    SELECT v_it.INVT_INVENTORY_ID, v_it.INVT_ID, v_it.INVT_TASK_ID,
           coalesce((SELECT max(x.INTL_LINE) FROM TIN_INVENTORY_TASKLINES x WHERE x.INTL_INVT_ID = v_it.INVT_ID), 0)
             + row_number() OVER (ORDER BY u.n),
           u.t, u.i, 'PE', p_username
      FROM unnest(p_location_types, p_location_ids) WITH ORDINALITY AS u(t, i, n)
     WHERE NOT EXISTS (SELECT 1 FROM TIN_INVENTORY_TASKLINES x
                         JOIN TIN_INVENTORY_TASKS xt ON xt.INVT_ID = x.INTL_INVT_ID
                        WHERE x.INTL_INVENTORY_ID = v_it.INVT_INVENTORY_ID AND xt.INVT_COUNT = v_it.INVT_COUNT
                          AND x.INTL_LOCATION_TYPE = u.t AND x.INTL_LOCATION_ID = u.i);
    GET DIAGNOSTICS v_rows = ROW_COUNT;
    UPDATE TMT_TASKS SET TSK_LINES = (SELECT count(*) FROM TIN_INVENTORY_TASKLINES x WHERE x.INTL_TASK_ID = v_it.INVT_TASK_ID),
                         TSK_MODIFIED_BY = p_username, TSK_MODIFIED_ON = LOCALTIMESTAMP(0), TSK_VERSION = TSK_VERSION + 1
     WHERE TSK_ID = v_it.INVT_TASK_ID;
    RETURN v_rows;
END $$;

-- Deletes inventory tasks with their lines and counts (the TMT_TASKS rows too); returns how many.
CREATE FUNCTION pk_invt_inventories.fn_delete_tasks(p_invt_task_ids bigint[]) RETURNS integer
LANGUAGE plpgsql AS $$
DECLARE
    r record;
    v_rows integer := 0;
BEGIN
    FOR r IN SELECT it.INVT_ID, it.INVT_TASK_ID, it.INVT_INVENTORY_ID
               FROM TIN_INVENTORY_TASKS it
              WHERE it.INVT_ID = ANY(p_invt_task_ids)
              ORDER BY it.INVT_ID
    LOOP
        PERFORM pk_invt_inventories.fn_open_inventory(r.INVT_INVENTORY_ID);
        DELETE FROM TIN_INVENTORY_COUNTS WHERE INVC_TASK_ID = r.INVT_TASK_ID;
        DELETE FROM TIN_INVENTORY_TASKLINES WHERE INTL_INVT_ID = r.INVT_ID;
        DELETE FROM TIN_INVENTORY_TASKS WHERE INVT_ID = r.INVT_ID;
        DELETE FROM TMT_TASKS WHERE TSK_ID = r.INVT_TASK_ID;
        v_rows := v_rows + 1;
    END LOOP;
    RETURN v_rows;
END $$;

-- ------------------------------------------------------------------------------------------
-- Inventories
-- ------------------------------------------------------------------------------------------

-- Creates an open inventory of the owner and depot (1 to 4 counts, starting p_date_start or now)
-- and copies their stock as its expected stock; P_RETURNVALUE = the new INVT_ID.
CREATE FUNCTION pk_invt_inventories.tin_inventories_create(
    p_name varchar, p_owner_id numeric, p_depot_id numeric, p_counts numeric, p_date_start timestamp,
    p_note varchar, p_inventorytype_id integer, OUT p_returnvalue numeric, p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_id bigint;
BEGIN
    IF trim(coalesce(p_name, '')) = '' THEN
        RAISE EXCEPTION 'Es necesario ingresar el nombre del inventario';
    END IF;
    IF p_counts IS NULL OR p_counts < 1 OR p_counts > 4 OR p_counts <> trunc(p_counts) THEN
        RAISE EXCEPTION 'El numero de conteos debe estar entre 1 y 4';
    END IF;
    IF NOT EXISTS (SELECT 1 FROM TMT_OWNER_DEPOTS WHERE ODP_OWNER_ID = p_owner_id AND ODP_DEPOT_ID = p_depot_id) THEN
        RAISE EXCEPTION 'El propietario % no opera en la bodega %', p_owner_id, p_depot_id;
    END IF;
    IF p_inventorytype_id IS NOT NULL
       AND NOT EXISTS (SELECT 1 FROM TIN_INVENTORY_TYPES WHERE IVTP_ID = p_inventorytype_id AND IVTP_DELETED = 'N') THEN
        RAISE EXCEPTION 'El tipo de inventario % no existe', p_inventorytype_id;
    END IF;
    IF EXISTS (SELECT 1 FROM TIN_INVENTORIES
                WHERE INVT_OWNER_ID = p_owner_id AND INVT_DEPOT_ID = p_depot_id AND INVT_DELETED = 'N'
                  AND upper(trim(INVT_NAME)) = upper(trim(p_name))) THEN
        RAISE EXCEPTION 'Ya existe un inventario con el nombre %', trim(p_name);
    END IF;
    INSERT INTO TIN_INVENTORIES (INVT_NAME, INVT_INVENTORYTYPE_ID, INVT_OWNER_ID, INVT_DEPOT_ID, INVT_COUNTS,
                                 INVT_DATE_START, INVT_NOTES, INVT_STATE, INVT_CREATED_BY, INVT_MODIFIED_BY)
    VALUES (trim(p_name), p_inventorytype_id, p_owner_id, p_depot_id, p_counts,
            coalesce(p_date_start, LOCALTIMESTAMP(0)), p_note, 'PE', p_username, p_username)
    RETURNING INVT_ID INTO v_id;
    PERFORM pk_invt_inventories.fn_copy_stock(v_id, p_username);
    p_returnvalue := v_id;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_returnvalue := NULL;
    p_msg := SQLERRM;
END $$;

-- Changes name, number of counts, start date and notes of an open inventory of the owner and
-- depot; P_RETURNVALUE = its INVT_ID.
CREATE FUNCTION pk_invt_inventories.tin_inventories_update(
    p_invt_id numeric, p_owner_id numeric, p_depot_id numeric, p_name varchar, p_count numeric,
    p_date_start timestamp, p_notes varchar, OUT p_returnvalue numeric, p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_inv TIN_INVENTORIES;
    v_max_count integer;
BEGIN
    v_inv := pk_invt_inventories.fn_open_inventory(p_invt_id);
    IF v_inv.INVT_OWNER_ID <> p_owner_id OR v_inv.INVT_DEPOT_ID <> p_depot_id THEN
        RAISE EXCEPTION 'El inventario % no existe', p_invt_id;
    END IF;
    IF trim(coalesce(p_name, '')) = '' THEN
        RAISE EXCEPTION 'Es necesario ingresar el nombre del inventario';
    END IF;
    IF p_count IS NULL OR p_count < 1 OR p_count > 4 OR p_count <> trunc(p_count) THEN
        RAISE EXCEPTION 'El numero de conteos debe estar entre 1 y 4';
    END IF;
    SELECT max(INVT_COUNT) INTO v_max_count FROM TIN_INVENTORY_TASKS WHERE INVT_INVENTORY_ID = v_inv.INVT_ID;
    IF p_count < v_max_count THEN
        RAISE EXCEPTION 'El inventario ya tiene tareas del conteo %', v_max_count;
    END IF;
    IF EXISTS (SELECT 1 FROM TIN_INVENTORIES
                WHERE INVT_OWNER_ID = p_owner_id AND INVT_DEPOT_ID = p_depot_id AND INVT_DELETED = 'N'
                  AND INVT_ID <> v_inv.INVT_ID AND upper(trim(INVT_NAME)) = upper(trim(p_name))) THEN
        RAISE EXCEPTION 'Ya existe un inventario con el nombre %', trim(p_name);
    END IF;
    UPDATE TIN_INVENTORIES
       SET INVT_NAME = trim(p_name), INVT_COUNTS = p_count, INVT_DATE_START = coalesce(p_date_start, INVT_DATE_START),
           INVT_NOTES = p_notes, INVT_MODIFIED_BY = p_username, INVT_MODIFIED_ON = LOCALTIMESTAMP(0),
           INVT_VERSION = INVT_VERSION + 1
     WHERE INVT_ID = v_inv.INVT_ID;
    p_returnvalue := v_inv.INVT_ID;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_returnvalue := NULL;
    p_msg := SQLERRM;
END $$;

-- Deletes an open inventory of the owner and depot (it leaves the lists) and cancels its tasks
-- that are not complete; P_RETURNVALUE = 1.
CREATE FUNCTION pk_invt_inventories.tin_inventories_delete(
    p_invt_id numeric, p_owner_id numeric, p_depot_id numeric, OUT p_returnvalue numeric, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_inv TIN_INVENTORIES;
BEGIN
    v_inv := pk_invt_inventories.fn_open_inventory(p_invt_id);
    IF v_inv.INVT_OWNER_ID <> p_owner_id OR v_inv.INVT_DEPOT_ID <> p_depot_id THEN
        RAISE EXCEPTION 'El inventario % no existe', p_invt_id;
    END IF;
    UPDATE TMT_TASKS SET TSK_STATE = 'CA', TSK_MODIFIED_ON = LOCALTIMESTAMP(0), TSK_VERSION = TSK_VERSION + 1
     WHERE TSK_ID IN (SELECT INVT_TASK_ID FROM TIN_INVENTORY_TASKS WHERE INVT_INVENTORY_ID = v_inv.INVT_ID)
       AND TSK_STATE NOT IN ('CO', 'CA');
    UPDATE TIN_INVENTORIES SET INVT_DELETED = 'Y', INVT_MODIFIED_ON = LOCALTIMESTAMP(0), INVT_VERSION = INVT_VERSION + 1
     WHERE INVT_ID = v_inv.INVT_ID;
    p_returnvalue := 1;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_returnvalue := NULL;
    p_msg := SQLERRM;
END $$;

-- "Actualizar Inventario": copies again the current stock of the open inventory's owner and
-- depot as its expected stock.
CREATE FUNCTION pk_invt_inventories.sp_inventory_lpnitem_copy(p_inventory_id numeric, p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_inv TIN_INVENTORIES;
BEGIN
    v_inv := pk_invt_inventories.fn_open_inventory(p_inventory_id);
    PERFORM pk_invt_inventories.fn_copy_stock(v_inv.INVT_ID, p_username);
    UPDATE TIN_INVENTORIES SET INVT_MODIFIED_BY = p_username, INVT_MODIFIED_ON = LOCALTIMESTAMP(0),
                               INVT_VERSION = INVT_VERSION + 1
     WHERE INVT_ID = v_inv.INVT_ID;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- ------------------------------------------------------------------------------------------
-- Counts
-- ------------------------------------------------------------------------------------------

-- SQL text of one page of the inventory's counts or results (p_source: fn_counts or fn_results,
-- which give the same columns) and their number.
CREATE FUNCTION pk_invt_inventories.fn_counts_page(p_source text, p_inventory_id numeric, p_sort_expression varchar,
                                                   p_default varchar, p_skip numeric, p_take numeric,
                                                   OUT p_query_result varchar, OUT p_count_query numeric)
LANGUAGE sql STABLE AS $$
    SELECT * FROM pk_invt_inventories.fn_page_query(ARRAY['INVC_INVENTORY_ID', 'INVC_LPN_ID', 'INVC_LPN_CODE',
        'INVC_LOCATION_TYPE', 'INVC_LOCATION_ID', 'INVC_LOCATION', 'INVC_ITEM_ID', 'INVC_ITEM_SKU', 'INVC_ITEM_DESCRIPTION',
        'INVC_ITEM_LOT', 'INVC_ITEM_CREATED_DATE', 'INVC_ITEM_EXPIRY_DATE', 'INVC_ITEM_SERIAL', 'INVC_ITEM_WEIGHT',
        'INVC_ITEM_QA_STATE_ID', 'INVC_ITEM_QA_STATE_NAME', 'INVC_UOM_ID', 'INVC_UOM_DESCRIPTION', 'INVL_QTY',
        'QTY_COUNT_1', 'QTY_COUNT_2', 'QTY_COUNT_3', 'QTY_COUNT_4', 'QTY_COUNTS', 'MATCHING_COUNTS',
        'SELECTED_COUNT', 'INVC_QTY_FINAL']::varchar[],
        ' FROM pk_invt_inventories.' || p_source || '(' || coalesce(CAST(p_inventory_id AS text), 'NULL') || ')',
        p_sort_expression, p_default, p_skip, p_take)
$$;

-- SQL text of one page of the inventory's counts (fn_counts) and their number.
CREATE FUNCTION pk_invt_inventories.sp_vin_inventory_counts_vo3(
    p_inventory_id numeric, p_sort_expression varchar, p_skip numeric, p_take numeric,
    OUT p_query_result varchar, OUT p_count_query numeric)
LANGUAGE sql STABLE AS $$
    SELECT * FROM pk_invt_inventories.fn_counts_page('fn_counts', p_inventory_id, p_sort_expression,
        'INVC_LOCATION ASC, INVC_LPN_CODE ASC, INVC_ITEM_SKU ASC, INVC_LOCATION_ID ASC', p_skip, p_take)
$$;

-- SQL text of one page of the inventory's results (fn_results) and their number.
CREATE FUNCTION pk_invt_inventories.sp_tin_inventory_results(
    p_inventory_id numeric, p_sort_expression varchar, p_skip numeric, p_take numeric,
    OUT p_query_result varchar, OUT p_count_query numeric)
LANGUAGE sql STABLE AS $$
    SELECT * FROM pk_invt_inventories.fn_counts_page('fn_results', p_inventory_id, p_sort_expression,
        'INVC_LOCATION ASC, INVC_LPN_CODE ASC, INVC_ITEM_SKU ASC, INVC_ITEM_LOT ASC, INVC_ITEM_QA_STATE_ID ASC', p_skip, p_take)
$$;

-- Sets one column of count row p_invc_id of an open inventory of the owner and depot, from the
-- text the review grid gives: INVC_QTY, INVC_LPN_CODE, INVC_LOCATION, INVC_ITEM_SKU, INVC_ITEM_LOT,
-- INVC_ITEM_SERIAL, INVC_ITEM_CREATED_DATE, INVC_ITEM_EXPIRY_DATE, INVC_ITEM_WEIGHT or
-- INVC_ITEM_QA_STATE_ID; the row is then tied to the LPN item it now describes.
CREATE FUNCTION pk_invt_inventories.tin_inventory_counts_fix(
    p_owner_id numeric, p_depot_id numeric, p_invc_id numeric, p_object_name varchar, p_object_value varchar,
    p_created_by varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_cnt TIN_INVENTORY_COUNTS;
    v_inv TIN_INVENTORIES;
    v_value varchar := nullif(trim(coalesce(p_object_value, '')), '');
    v_id bigint;
    v_type varchar;
    v_num numeric;
BEGIN
    SELECT * INTO v_cnt FROM TIN_INVENTORY_COUNTS WHERE INVC_ID = p_invc_id AND INVC_DELETED = 'N' FOR UPDATE;
    IF NOT FOUND THEN
        RAISE EXCEPTION 'El conteo % no existe', p_invc_id;
    END IF;
    v_inv := pk_invt_inventories.fn_open_inventory(v_cnt.INVC_INVENTORY_ID);
    IF v_inv.INVT_OWNER_ID <> p_owner_id OR v_inv.INVT_DEPOT_ID <> p_depot_id THEN
        RAISE EXCEPTION 'El conteo % no existe', p_invc_id;
    END IF;
    CASE upper(coalesce(p_object_name, ''))
    WHEN 'INVC_QTY' THEN
        v_num := pk_invt_inventories.fn_to_number(v_value);
        IF v_num IS NULL OR v_num < 0 THEN
            RAISE EXCEPTION 'La cantidad contada debe ser mayor o igual a cero';
        END IF;
        v_cnt.INVC_QTY := v_num;
    WHEN 'INVC_LPN_CODE' THEN
        SELECT LPN_ID INTO v_id FROM TIN_LPNS
         WHERE LPN_OWNER_ID = p_owner_id AND LPN_DEPOT_ID = p_depot_id AND LPN_CODE = v_value AND LPN_DELETED = 'N';
        IF v_id IS NULL THEN
            RAISE EXCEPTION 'El LPN % no existe', coalesce(v_value, '(vacio)');
        END IF;
        v_cnt.INVC_LPN_ID := v_id;
    WHEN 'INVC_LOCATION' THEN
        SELECT LOCATION_TYPE, LOCATION_ID INTO v_type, v_id FROM VLY_LOCATIONS_VO1
         WHERE DEPOT_ID = p_depot_id AND upper(LOCATION_CODE) = upper(v_value) AND LOCATION_DELETED = 'N'
         ORDER BY LOCATION_TYPE LIMIT 1;
        IF v_id IS NULL THEN
            RAISE EXCEPTION 'La ubicacion % no existe', coalesce(v_value, '(vacio)');
        END IF;
        v_cnt.INVC_LOCATION_TYPE := v_type;
        v_cnt.INVC_LOCATION_ID := v_id;
    WHEN 'INVC_ITEM_SKU' THEN
        SELECT MAI_ID INTO v_id FROM TMT_ITEMS
         WHERE MAI_OWNER_ID = p_owner_id AND MAI_SKU = v_value AND MAI_DELETED = 'N';
        IF v_id IS NULL THEN
            RAISE EXCEPTION 'El producto % no existe', coalesce(v_value, '(vacio)');
        END IF;
        IF v_id <> v_cnt.INVC_ITEM_ID THEN
            v_cnt.INVC_ITEM_ID := v_id;
            v_cnt.INVC_UOM_ID := (SELECT MAI_UOM_HANDLING_ID FROM TMT_ITEMS WHERE MAI_ID = v_id);
        END IF;
    WHEN 'INVC_ITEM_LOT' THEN
        v_cnt.INVC_ITEM_LOT := v_value;
    WHEN 'INVC_ITEM_SERIAL' THEN
        v_cnt.INVC_ITEM_SERIAL := v_value;
    WHEN 'INVC_ITEM_CREATED_DATE' THEN
        v_cnt.INVC_ITEM_CREATED_DATE := pk_invt_inventories.fn_to_date(v_value);
    WHEN 'INVC_ITEM_EXPIRY_DATE' THEN
        v_cnt.INVC_ITEM_EXPIRY_DATE := pk_invt_inventories.fn_to_date(v_value);
    WHEN 'INVC_ITEM_WEIGHT' THEN
        v_num := pk_invt_inventories.fn_to_number(v_value);
        IF v_num < 0 THEN
            RAISE EXCEPTION 'El peso debe ser mayor o igual a cero';
        END IF;
        v_cnt.INVC_ITEM_WEIGHT := v_num;
    WHEN 'INVC_ITEM_QA_STATE_ID' THEN
        v_num := pk_invt_inventories.fn_to_number(v_value);
        IF NOT EXISTS (SELECT 1 FROM TMT_QUALITY_STATES WHERE QST_ID = v_num AND QST_OWNER_ID = p_owner_id AND QST_DELETED = 'N') THEN
            RAISE EXCEPTION 'El estado de calidad % no existe', coalesce(v_value, '(vacio)');
        END IF;
        v_cnt.INVC_ITEM_QA_STATE_ID := v_num;
    ELSE
        RAISE EXCEPTION 'El campo % del conteo no se puede modificar', coalesce(p_object_name, '(vacio)');
    END CASE;
    IF v_cnt.INVC_ITEM_CREATED_DATE > LOCALTIMESTAMP(0) THEN
        RAISE EXCEPTION 'La fecha de fabricacion no puede ser mayor a la fecha actual';
    END IF;
    IF v_cnt.INVC_ITEM_EXPIRY_DATE < v_cnt.INVC_ITEM_CREATED_DATE THEN
        RAISE EXCEPTION 'La fecha de vencimiento debe ser mayor a la de fabricacion';
    END IF;
    UPDATE TIN_INVENTORY_COUNTS
       SET INVC_QTY = v_cnt.INVC_QTY, INVC_LPN_ID = v_cnt.INVC_LPN_ID, INVC_LOCATION_TYPE = v_cnt.INVC_LOCATION_TYPE,
           INVC_LOCATION_ID = v_cnt.INVC_LOCATION_ID, INVC_ITEM_ID = v_cnt.INVC_ITEM_ID, INVC_UOM_ID = v_cnt.INVC_UOM_ID,
           INVC_ITEM_LOT = v_cnt.INVC_ITEM_LOT, INVC_ITEM_SERIAL = v_cnt.INVC_ITEM_SERIAL,
           INVC_ITEM_CREATED_DATE = v_cnt.INVC_ITEM_CREATED_DATE, INVC_ITEM_EXPIRY_DATE = v_cnt.INVC_ITEM_EXPIRY_DATE,
           INVC_ITEM_WEIGHT = v_cnt.INVC_ITEM_WEIGHT, INVC_ITEM_QA_STATE_ID = v_cnt.INVC_ITEM_QA_STATE_ID,
           INVC_LPI_ID = pk_invt_inventories.fn_match_lpi(v_cnt.INVC_LPN_ID, v_cnt.INVC_ITEM_ID, v_cnt.INVC_ITEM_LOT,
                                                          v_cnt.INVC_ITEM_SERIAL, v_cnt.INVC_ITEM_QA_STATE_ID),
           INVC_MODIFIED_BY = p_created_by, INVC_MODIFIED_ON = LOCALTIMESTAMP(0), INVC_VERSION = INVC_VERSION + 1
     WHERE INVC_ID = v_cnt.INVC_ID;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- Deletes count row p_invc_id of an open inventory (it leaves counts and results).
CREATE FUNCTION pk_invt_inventories.tin_inventory_counts_delete(p_invc_id numeric, p_created_by varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_cnt TIN_INVENTORY_COUNTS;
BEGIN
    SELECT * INTO v_cnt FROM TIN_INVENTORY_COUNTS WHERE INVC_ID = p_invc_id AND INVC_DELETED = 'N' FOR UPDATE;
    IF NOT FOUND THEN
        RAISE EXCEPTION 'El conteo % no existe', p_invc_id;
    END IF;
    PERFORM pk_invt_inventories.fn_open_inventory(v_cnt.INVC_INVENTORY_ID);
    UPDATE TIN_INVENTORY_COUNTS
       SET INVC_DELETED = 'Y', INVC_MODIFIED_BY = p_created_by, INVC_MODIFIED_ON = LOCALTIMESTAMP(0),
           INVC_VERSION = INVC_VERSION + 1
     WHERE INVC_ID = v_cnt.INVC_ID;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- "Dividir": splits count row p_invc_id of an open inventory in two rows of the same stock line,
-- the new one with half the quantity (rounded down) and the old one with the rest, so that each
-- part can be corrected on its own; the total stays.
CREATE FUNCTION pk_invt_inventories.tin_inventory_counts_split(p_invc_id numeric, p_created_by varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_cnt TIN_INVENTORY_COUNTS;
    v_half numeric;
BEGIN
    SELECT * INTO v_cnt FROM TIN_INVENTORY_COUNTS WHERE INVC_ID = p_invc_id AND INVC_DELETED = 'N' FOR UPDATE;
    IF NOT FOUND THEN
        RAISE EXCEPTION 'El conteo % no existe', p_invc_id;
    END IF;
    PERFORM pk_invt_inventories.fn_open_inventory(v_cnt.INVC_INVENTORY_ID);
    v_half := floor(v_cnt.INVC_QTY / 2);
    IF v_half < 1 THEN
        RAISE EXCEPTION 'La cantidad del conteo % no se puede dividir', p_invc_id;
    END IF;
    UPDATE TIN_INVENTORY_COUNTS
       SET INVC_QTY = INVC_QTY - v_half, INVC_MODIFIED_BY = p_created_by, INVC_MODIFIED_ON = LOCALTIMESTAMP(0),
           INVC_VERSION = INVC_VERSION + 1
     WHERE INVC_ID = v_cnt.INVC_ID;
    INSERT INTO TIN_INVENTORY_COUNTS (INVC_INVENTORY_ID, INVC_TASK_ID, INVC_TASKTYPE, INVC_TASKREF_ID, INVC_COUNT,
                                      INVC_LOCATION_TYPE, INVC_LOCATION_ID, INVC_LPN_ID, INVC_LPI_ID, INVC_ITEM_ID,
                                      INVC_ITEM_LOT, INVC_ITEM_CREATED_DATE, INVC_ITEM_EXPIRY_DATE, INVC_ITEM_SERIAL,
                                      INVC_ITEM_WEIGHT, INVC_ITEM_QA_STATE_ID, INVC_QTY, INVC_UOM_ID, INVC_USERTASK,
                                      INVC_CREATED_BY, INVC_MODIFIED_BY)
    VALUES (v_cnt.INVC_INVENTORY_ID, v_cnt.INVC_TASK_ID, v_cnt.INVC_TASKTYPE, v_cnt.INVC_TASKREF_ID, v_cnt.INVC_COUNT,
            v_cnt.INVC_LOCATION_TYPE, v_cnt.INVC_LOCATION_ID, v_cnt.INVC_LPN_ID, v_cnt.INVC_LPI_ID, v_cnt.INVC_ITEM_ID,
            v_cnt.INVC_ITEM_LOT, v_cnt.INVC_ITEM_CREATED_DATE, v_cnt.INVC_ITEM_EXPIRY_DATE, v_cnt.INVC_ITEM_SERIAL,
            v_cnt.INVC_ITEM_WEIGHT, v_cnt.INVC_ITEM_QA_STATE_ID, v_half, v_cnt.INVC_UOM_ID, v_cnt.INVC_USERTASK,
            p_created_by, p_created_by);
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- ------------------------------------------------------------------------------------------
-- Count tasks, their lines and users
-- ------------------------------------------------------------------------------------------

-- A counting task of the open inventory for the items whose MAI_ID are in the comma list p_skus:
-- one line per location holding expected stock of them. It is of the next count those items have
-- no task of yet (count 1 for new items).
CREATE FUNCTION pk_invt_inventories.sp_invtcount_items_create(p_inventory_id numeric, p_skus varchar, p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_inv TIN_INVENTORIES;
    v_items bigint[];
    v_count integer;
    v_invt_task_id bigint;
    v_types varchar[];
    v_ids bigint[];
BEGIN
    v_inv := pk_invt_inventories.fn_open_inventory(p_inventory_id);
    SELECT coalesce(array_agg(DISTINCT x ORDER BY x), '{}') INTO v_items FROM unnest(pk_invt_inventories.fn_ids(p_skus)) AS x;
    IF cardinality(v_items) = 0 THEN
        RAISE EXCEPTION 'Es necesario seleccionar como minimo un producto';
    END IF;
    IF EXISTS (SELECT 1 FROM unnest(v_items) AS x
                WHERE NOT EXISTS (SELECT 1 FROM TMT_ITEMS m WHERE m.MAI_ID = x AND m.MAI_OWNER_ID = v_inv.INVT_OWNER_ID)) THEN
        RAISE EXCEPTION 'Algun producto seleccionado no es del propietario del inventario';
    END IF;
    SELECT coalesce(max(it.INVT_COUNT), 0) + 1 INTO v_count
      FROM TIN_INVENTORY_TASKS it
      JOIN TMT_TASKS t ON t.TSK_ID = it.INVT_TASK_ID
     WHERE it.INVT_INVENTORY_ID = v_inv.INVT_ID AND it.INVT_TYPE = 'S'
       AND pk_invt_inventories.fn_ids(t.TSK_DOCUMENT) && v_items;
    IF v_count > v_inv.INVT_COUNTS THEN
        RAISE EXCEPTION 'Los productos ya tienen tareas de los % conteos del inventario', v_inv.INVT_COUNTS;
    END IF;
    SELECT array_agg(l.t ORDER BY l.c), array_agg(l.i ORDER BY l.c) INTO v_types, v_ids
      FROM (SELECT DISTINCT s.INVL_LOCATION_TYPE AS t, s.INVL_LOCATION_ID AS i, loc.LOCATION_CODE AS c
              FROM TIN_INVENTORY_LPNITEMS s
              JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = s.INVL_LOCATION_TYPE AND loc.LOCATION_ID = s.INVL_LOCATION_ID
             WHERE s.INVL_INVENTORY_ID = v_inv.INVT_ID AND s.INVL_ITEM_ID = ANY(v_items)) l;
    IF v_ids IS NULL THEN
        RAISE EXCEPTION 'Los productos seleccionados no tienen existencias en el inventario';
    END IF;
    v_invt_task_id := pk_invt_inventories.fn_new_task(
        v_inv, v_count, 'S', NULL,
        'Conteo ' || v_count || ' - ' || (SELECT string_agg(m.MAI_SKU, ', ' ORDER BY m.MAI_SKU) FROM TMT_ITEMS m WHERE m.MAI_ID = ANY(v_items)),
        array_to_string(v_items, ','), p_username);
    -- Items counted by task: a location may be in several item tasks of one count.
    INSERT INTO TIN_INVENTORY_TASKLINES (INTL_INVENTORY_ID, INTL_INVT_ID, INTL_TASK_ID, INTL_LINE, INTL_LOCATION_TYPE,
                                         INTL_LOCATION_ID, INTL_STATE, INTL_CREATED_BY)
    SELECT v_inv.INVT_ID, it.INVT_ID, it.INVT_TASK_ID, u.n, u.t, u.i, 'PE', p_username
      FROM TIN_INVENTORY_TASKS it
     CROSS JOIN unnest(v_types, v_ids) WITH ORDINALITY AS u(t, i, n)
     WHERE it.INVT_ID = v_invt_task_id;
    UPDATE TMT_TASKS SET TSK_LINES = cardinality(v_ids)
     WHERE TSK_ID = (SELECT INVT_TASK_ID FROM TIN_INVENTORY_TASKS WHERE INVT_ID = v_invt_task_id);
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- Count tasks of the open inventory for count p_count over the rack positions matching the
-- filter p_locations, one task per lane, each with its positions in lane, column, height and
-- depth order; positions another task of that count has are left out.
CREATE FUNCTION pk_invt_inventories.sp_invt_tasks_create2(p_inventory_id numeric, p_locations varchar, p_count numeric,
                                                          p_user varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_inv TIN_INVENTORIES;
    r record;
    v_invt_task_id bigint;
    v_added integer := 0;
BEGIN
    v_inv := pk_invt_inventories.fn_open_inventory(p_inventory_id);
    IF p_count IS NULL OR p_count < 1 OR p_count > v_inv.INVT_COUNTS OR p_count <> trunc(p_count) THEN
        RAISE EXCEPTION 'El conteo % no existe en el inventario (conteos: %)', p_count, v_inv.INVT_COUNTS;
    END IF;
    FOR r IN
        SELECT p.lane_code,
               array_agg(p.location_type ORDER BY p.rcp_column, p.rcp_height, p.rcp_depth, p.location_code) AS types,
               array_agg(p.location_id ORDER BY p.rcp_column, p.rcp_height, p.rcp_depth, p.location_code) AS ids
          FROM pk_invt_inventories.fn_rack_positions(v_inv.INVT_DEPOT_ID, p_locations) p
         WHERE NOT EXISTS (SELECT 1 FROM TIN_INVENTORY_TASKLINES x
                             JOIN TIN_INVENTORY_TASKS xt ON xt.INVT_ID = x.INTL_INVT_ID
                            WHERE x.INTL_INVENTORY_ID = v_inv.INVT_ID AND xt.INVT_COUNT = p_count
                              AND x.INTL_LOCATION_TYPE = p.location_type AND x.INTL_LOCATION_ID = p.location_id)
         GROUP BY p.lane_code
         ORDER BY p.lane_code
    LOOP
        v_invt_task_id := pk_invt_inventories.fn_new_task(v_inv, CAST(p_count AS integer), 'L', NULL,
                                                          'Conteo ' || p_count || ' - Pasillo ' || r.lane_code, NULL, p_user);
        v_added := v_added + pk_invt_inventories.fn_add_lines(v_invt_task_id, r.types, r.ids, p_user);
    END LOOP;
    IF v_added = 0 THEN
        RAISE EXCEPTION 'No hay ubicaciones sin tarea del conteo % para los parametros seleccionados', p_count;
    END IF;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- A task of count p_count of the open inventory for user p_user_id, without locations yet (they
-- are added from "Ubicaciones"); P_RETURNVALUE = the inventory task id (INVT_ID).
CREATE FUNCTION pk_invt_inventories.tin_inventory_tasks_create2(
    p_inventory_id numeric, p_user_id numeric, p_count numeric, p_type varchar, p_created_by varchar,
    OUT p_returnvalue numeric, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_inv TIN_INVENTORIES;
    v_user varchar;
BEGIN
    v_inv := pk_invt_inventories.fn_open_inventory(p_inventory_id);
    SELECT USR_NAME INTO v_user FROM TSC_USERS WHERE USR_ID = p_user_id AND USR_DELETED = 'N';
    IF v_user IS NULL THEN
        RAISE EXCEPTION 'El usuario % no existe', p_user_id;
    END IF;
    IF p_count IS NULL OR p_count < 1 OR p_count > v_inv.INVT_COUNTS OR p_count <> trunc(p_count) THEN
        RAISE EXCEPTION 'El conteo % no existe en el inventario (conteos: %)', p_count, v_inv.INVT_COUNTS;
    END IF;
    p_returnvalue := pk_invt_inventories.fn_new_task(v_inv, CAST(p_count AS integer), coalesce(nullif(trim(p_type), ''), 'U'),
                                                     p_user_id, 'Conteo ' || p_count || ' - ' || v_user, NULL, p_created_by);
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_returnvalue := NULL;
    p_msg := SQLERRM;
END $$;

-- Adds to inventory task p_invt_task_id (TIN_INVENTORY_TASKS.INVT_ID) the rack positions of the
-- inventory's depot matching the filter p_locations, as its next lines.
CREATE FUNCTION pk_invt_inventories.sp_invt_taskline_create(p_invt_task_id numeric, p_locations varchar, p_user varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_it TIN_INVENTORY_TASKS;
    v_inv TIN_INVENTORIES;
    v_types varchar[];
    v_ids bigint[];
BEGIN
    SELECT * INTO v_it FROM TIN_INVENTORY_TASKS WHERE INVT_ID = p_invt_task_id;
    IF NOT FOUND THEN
        RAISE EXCEPTION 'La tarea % no existe', p_invt_task_id;
    END IF;
    v_inv := pk_invt_inventories.fn_open_inventory(v_it.INVT_INVENTORY_ID);
    IF (SELECT TSK_STATE FROM TMT_TASKS WHERE TSK_ID = v_it.INVT_TASK_ID) IN ('CO', 'CA') THEN
        RAISE EXCEPTION 'La tarea % ya termino', v_it.INVT_TASK_ID;
    END IF;
    SELECT array_agg(p.location_type ORDER BY p.lane_code, p.rcp_column, p.rcp_height, p.rcp_depth, p.location_code),
           array_agg(p.location_id ORDER BY p.lane_code, p.rcp_column, p.rcp_height, p.rcp_depth, p.location_code)
      INTO v_types, v_ids
      FROM pk_invt_inventories.fn_rack_positions(v_inv.INVT_DEPOT_ID, p_locations) p;
    IF v_ids IS NULL THEN
        RAISE EXCEPTION 'No hay ubicaciones para los parametros seleccionados';
    END IF;
    PERFORM pk_invt_inventories.fn_add_lines(v_it.INVT_ID, v_types, v_ids, p_user);
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- SQL text of one page of the tasks of the inventory for count p_count (all counts when empty or
-- 0), rows of VIN_INVENTORY_TASKS_VO2, and their number.
CREATE FUNCTION pk_invt_inventories.sp_vin_inventory_tasks_vo2(
    p_inventory_id numeric, p_count numeric, p_sort_expression varchar, p_skip numeric, p_take numeric,
    OUT p_query_result varchar, OUT p_count_query numeric)
LANGUAGE plpgsql STABLE AS $$
DECLARE
    v_columns varchar[] := ARRAY['INVT_ID', 'INVT_INVENTORY_ID', 'INVT_TASK_ID', 'INVT_COUNT', 'TSK_DESCRIPTION',
        'USR_ID', 'USR_NAME', 'TST_CODE', 'TST_NAME', 'TSK_ELAPSED_TIME', 'TSK_PRIORITY', 'INVT_LINES', 'INVT_PROGRESS'];
    v_where text := ' WHERE INVT_INVENTORY_ID = ' || coalesce(CAST(p_inventory_id AS text), 'NULL')
        || CASE WHEN coalesce(p_count, 0) <> 0 THEN ' AND INVT_COUNT = ' || p_count ELSE '' END;
BEGIN
    SELECT * INTO p_query_result, p_count_query
      FROM pk_invt_inventories.fn_page_query(v_columns, ' FROM VIN_INVENTORY_TASKS_VO2' || v_where, p_sort_expression,
                                             'INVT_TASK_ID ASC', p_skip, p_take);
END $$;

-- SQL text of one page of the lines of inventory task p_invt_task_id matching the location
-- filter (LOCATION_CODE, LOCATION_ID = task line id) and their number.
CREATE FUNCTION pk_invt_inventories.sp_invt_task_locations(
    p_invt_task_id numeric, p_depot_id numeric, p_locations varchar, p_sort_expression varchar, p_skip numeric,
    p_take numeric, OUT p_query_result varchar, OUT p_count_query numeric)
LANGUAGE sql STABLE AS $$
    SELECT * FROM pk_invt_inventories.fn_page_query(ARRAY['LOCATION_CODE', 'LOCATION_ID']::varchar[],
        ' FROM pk_invt_inventories.fn_task_locations(' || coalesce(CAST(p_invt_task_id AS text), 'NULL') || ', '
        || coalesce(CAST(p_depot_id AS text), 'NULL') || ', ' || quote_nullable(p_locations) || ')',
        p_sort_expression, 'LOCATION_CODE ASC, LOCATION_ID ASC', p_skip, p_take)
$$;

-- SQL text of one page of the rack positions of the depot matching the location filter
-- (LOCATION_CODE, LOCATION_ID) and their number.
CREATE FUNCTION pk_invt_inventories.sp_get_locations(
    p_locations varchar, p_depot_id numeric, p_sort_expression varchar, p_skip numeric, p_take numeric,
    OUT p_query_result varchar, OUT p_count_query numeric)
LANGUAGE sql STABLE AS $$
    SELECT * FROM pk_invt_inventories.fn_page_query(ARRAY['LOCATION_CODE', 'LOCATION_ID']::varchar[],
        ' FROM pk_invt_inventories.fn_rack_positions(' || coalesce(CAST(p_depot_id AS text), 'NULL') || ', '
        || quote_nullable(p_locations) || ')', p_sort_expression, 'LOCATION_CODE ASC, LOCATION_ID ASC', p_skip, p_take)
$$;

-- Deletes the task lines whose ids (INTL_ID) come as a comma list, of open inventories;
-- P_RETURNVALUE = how many.
CREATE FUNCTION pk_invt_inventories.tin_inventory_tasklines_delete(
    p_invt_taskline_id varchar, p_username varchar, OUT p_returnvalue numeric, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_ids bigint[] := pk_invt_inventories.fn_ids(p_invt_taskline_id);
    v_inventory bigint;
    v_tasks bigint[];
    v_rows integer;
BEGIN
    IF cardinality(v_ids) = 0 THEN
        RAISE EXCEPTION 'Es necesario seleccionar como minimo una ubicacion';
    END IF;
    FOR v_inventory IN SELECT DISTINCT INTL_INVENTORY_ID FROM TIN_INVENTORY_TASKLINES WHERE INTL_ID = ANY(v_ids) LOOP
        PERFORM pk_invt_inventories.fn_open_inventory(v_inventory);
    END LOOP;
    SELECT array_agg(DISTINCT INTL_TASK_ID) INTO v_tasks FROM TIN_INVENTORY_TASKLINES WHERE INTL_ID = ANY(v_ids);
    DELETE FROM TIN_INVENTORY_TASKLINES WHERE INTL_ID = ANY(v_ids);
    GET DIAGNOSTICS v_rows = ROW_COUNT;
    UPDATE TMT_TASKS t
       SET TSK_LINES = (SELECT count(*) FROM TIN_INVENTORY_TASKLINES x WHERE x.INTL_TASK_ID = t.TSK_ID),
           TSK_MODIFIED_BY = p_username, TSK_MODIFIED_ON = LOCALTIMESTAMP(0), TSK_VERSION = TSK_VERSION + 1
     WHERE t.TSK_ID = ANY(v_tasks);
    p_returnvalue := v_rows;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_returnvalue := NULL;
    p_msg := SQLERRM;
END $$;

-- Deletes inventory task p_invt_task_id with its lines and counts; P_RETURNVALUE = 1, or 0 when
-- there is no such task.
CREATE FUNCTION pk_invt_inventories.tin_inventory_tasks_delete(
    p_invt_task_id numeric, p_username varchar, OUT p_returnvalue numeric, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
BEGIN
    p_returnvalue := pk_invt_inventories.fn_delete_tasks(ARRAY[CAST(p_invt_task_id AS bigint)]);
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_returnvalue := NULL;
    p_msg := SQLERRM;
END $$;

-- Deletes the inventory tasks whose ids (TIN_INVENTORY_TASKS.INVT_ID) come as a comma list, with
-- their lines and counts; P_RETURNVALUE = how many were deleted.
CREATE FUNCTION pk_invt_inventories.tin_inventory_tasks_delete_all(
    p_tasks_id varchar, p_username varchar, OUT p_returnvalue numeric, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_ids bigint[] := pk_invt_inventories.fn_ids(p_tasks_id);
BEGIN
    IF cardinality(v_ids) = 0 THEN
        RAISE EXCEPTION 'Es necesario seleccionar como minimo una tarea';
    END IF;
    p_returnvalue := pk_invt_inventories.fn_delete_tasks(v_ids);
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_returnvalue := NULL;
    p_msg := SQLERRM;
END $$;

-- Assigns user p_invu_user_id to the open inventory; P_RETURNVALUE = the new INVU_ID.
CREATE FUNCTION pk_invt_inventories.tin_inventory_users_create(
    p_invu_inventory_id numeric, p_invu_user_id numeric, p_username varchar, OUT p_returnvalue numeric, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_inv TIN_INVENTORIES;
    v_user varchar;
BEGIN
    v_inv := pk_invt_inventories.fn_open_inventory(p_invu_inventory_id);
    SELECT USR_NAME INTO v_user FROM TSC_USERS WHERE USR_ID = p_invu_user_id AND USR_DELETED = 'N';
    IF v_user IS NULL THEN
        RAISE EXCEPTION 'El usuario % no existe', p_invu_user_id;
    END IF;
    IF EXISTS (SELECT 1 FROM TIN_INVENTORY_USERS
                WHERE INVU_INVENTORY_ID = v_inv.INVT_ID AND INVU_USER_ID = p_invu_user_id AND INVU_DELETED = 'N') THEN
        RAISE EXCEPTION 'El usuario % ya esta asignado al inventario', v_user;
    END IF;
    INSERT INTO TIN_INVENTORY_USERS (INVU_INVENTORY_ID, INVU_USER_ID, INVU_CREATED_BY, INVU_MODIFIED_BY)
    VALUES (v_inv.INVT_ID, p_invu_user_id, p_username, p_username)
    RETURNING INVU_ID INTO p_returnvalue;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_returnvalue := NULL;
    p_msg := SQLERRM;
END $$;

-- Takes user row p_invu_id off inventory p_invu_inventory_id; P_RETURNVALUE = 1.
CREATE FUNCTION pk_invt_inventories.tin_inventory_users_delete(
    p_invu_id numeric, p_invu_inventory_id numeric, p_username varchar, OUT p_returnvalue numeric, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
BEGIN
    PERFORM pk_invt_inventories.fn_open_inventory(p_invu_inventory_id);
    UPDATE TIN_INVENTORY_USERS
       SET INVU_DELETED = 'Y', INVU_MODIFIED_BY = p_username, INVU_MODIFIED_ON = LOCALTIMESTAMP(0),
           INVU_VERSION = INVU_VERSION + 1
     WHERE INVU_ID = p_invu_id AND INVU_INVENTORY_ID = p_invu_inventory_id AND INVU_DELETED = 'N';
    IF NOT FOUND THEN
        RAISE EXCEPTION 'El usuario no esta asignado al inventario';
    END IF;
    p_returnvalue := 1;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_returnvalue := NULL;
    p_msg := SQLERRM;
END $$;

-- ------------------------------------------------------------------------------------------
-- Closing
-- ------------------------------------------------------------------------------------------

-- Preview of closing the open inventory with setting type p_setting_type_id: the setting lines
-- it would make, as a new simulation (earlier ones of the inventory go); P_LST_ID = its id
-- (INSL_SETTINGSIM_ID of VIN_INVT_SETTINGLINES_SIM_VO1).
CREATE FUNCTION pk_invt_inventories.sp_invc_setting_sim(
    p_inventory_id numeric, p_setting_type_id numeric, p_username varchar, OUT p_msg varchar, OUT p_lst_id numeric)
LANGUAGE plpgsql AS $$
DECLARE
    v_inv TIN_INVENTORIES;
    v_sim bigint;
BEGIN
    v_inv := pk_invt_inventories.fn_open_inventory(p_inventory_id);
    PERFORM pk_invt_inventories.fn_setting_code(p_setting_type_id);
    DELETE FROM TIN_INVT_SETTINGSIM WHERE INSS_INVENTORY_ID = v_inv.INVT_ID;
    INSERT INTO TIN_INVT_SETTINGSIM (INSS_INVENTORY_ID, INSS_SETTING_TYPE_ID, INSS_CREATED_BY)
    VALUES (v_inv.INVT_ID, p_setting_type_id, p_username)
    RETURNING INSS_ID INTO v_sim;
    INSERT INTO TIN_INVT_SETTINGLINES_SIM (INSL_SETTINGSIM_ID, INSL_LOCATION_TYPE, INSL_LOCATION_ID, INSL_LOCATION,
                                           INSL_LPN_ID, INSL_LPN_CODE, INSL_LPI_ID, INSL_ITEM_ID, INSL_ITEM_SKU,
                                           INSL_ITEM_DESCRIPTION, INSL_ITEM_PRICE, INSL_ITEM_LOT, INSL_ITEM_EXPIRY_DATE,
                                           INSL_ITEM_CREATED_DATE, INSL_ITEM_SERIAL, INSL_ITEM_WEIGHT,
                                           INSL_ITEM_QA_STATE_ID, INSL_QTY_BEFORE, INSL_QTY, INSL_QTY_AFTER, INSL_UOM_ID,
                                           INSL_PRICE, INSL_TAXES, INSL_PRICETAX)
    SELECT v_sim, s.location_type, s.location_id, s.location_code, s.lpn_id, s.lpn_code, s.lpi_id, s.item_id, s.item_sku,
           s.item_description, s.item_price, s.item_lot, s.item_expiry_date, s.item_created_date, s.item_serial,
           s.item_weight, s.qa_state_id, s.qty_before, s.qty, s.qty_after, s.uom_id, s.price, s.taxes, s.pricetax
      FROM pk_invt_inventories.fn_setting_lines(v_inv.INVT_ID, p_setting_type_id) s;
    p_lst_id := v_sim;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_lst_id := NULL;
    p_msg := SQLERRM;
END $$;

-- Closes the open inventory with setting type p_setting_type_id: applies the setting lines to
-- the stock, keeps them as a closed LPN setting, writes a movement per line, cancels the tasks
-- still open and marks the inventory closed (INVT_STATE CO, end date, setting type and setting).
CREATE FUNCTION pk_invt_inventories.sp_invc_setting(
    p_inventory_id numeric, p_setting_type_id numeric, p_username varchar, OUT p_msg varchar)
LANGUAGE plpgsql AS $$
DECLARE
    v_inv TIN_INVENTORIES;
    v_setting bigint;
    v_lpi bigint;
    v_line bigint;
    v_lpn TIN_LPNS;
    r record;
BEGIN
    v_inv := pk_invt_inventories.fn_open_inventory(p_inventory_id);
    PERFORM pk_invt_inventories.fn_setting_code(p_setting_type_id);
    IF NOT EXISTS (SELECT 1 FROM TIN_INVENTORY_COUNTS WHERE INVC_INVENTORY_ID = v_inv.INVT_ID AND INVC_DELETED = 'N') THEN
        RAISE EXCEPTION 'El inventario % no tiene conteos', v_inv.INVT_ID;
    END IF;
    INSERT INTO TIN_LPN_SETTINGS (LST_DOCUMENT, LST_NOTES, LST_OWNER_ID, LST_DEPOT_ID, LST_STATE, LST_DATE,
                                  LST_CREATED_BY, LST_MODIFIED_BY)
    VALUES ('INV-' || v_inv.INVT_ID, 'Cierre del inventario ' || v_inv.INVT_NAME, v_inv.INVT_OWNER_ID, v_inv.INVT_DEPOT_ID,
            'CO', LOCALTIMESTAMP(0), p_username, p_username)
    RETURNING LST_ID INTO v_setting;
    FOR r IN SELECT * FROM pk_invt_inventories.fn_setting_lines(v_inv.INVT_ID, p_setting_type_id) LOOP
        SELECT * INTO v_lpn FROM TIN_LPNS WHERE LPN_ID = r.lpn_id;
        IF r.lpi_id IS NULL THEN
            INSERT INTO TIN_LPNITEMS (LPI_LPN_ID, LPI_ITEM_ID, LPI_UOM_ID, LPI_QTY, LPI_QA_STATE_ID, LPI_LOT,
                                      LPI_EXPIRY_DATE, LPI_CREATED_DATE, LPI_WEIGHT, LPI_SERIAL, LPI_CREATED_BY, LPI_MODIFIED_BY)
            VALUES (r.lpn_id, r.item_id, r.uom_id, r.qty_after, r.qa_state_id, r.item_lot, r.item_expiry_date,
                    r.item_created_date, r.item_weight, r.item_serial, p_username, p_username)
            RETURNING LPI_ID INTO v_lpi;
        ELSE
            v_lpi := r.lpi_id;
            UPDATE TIN_LPNITEMS
               SET LPI_QTY = trim_scale(r.qty_after / pk_invt_inventories.fn_factor(LPI_ITEM_ID, LPI_UOM_ID)),
                   LPI_WEIGHT = coalesce(r.item_weight, LPI_WEIGHT),
                   LPI_DELETED = CASE WHEN r.qty_after = 0 AND LPI_QTY_BOOKING = 0 THEN 'Y' ELSE 'N' END,
                   LPI_MODIFIED_BY = p_username, LPI_MODIFIED_ON = LOCALTIMESTAMP(0), LPI_VERSION = LPI_VERSION + 1
             WHERE LPI_ID = v_lpi;
        END IF;
        INSERT INTO TIN_LPN_SETTINGSLINES (LSL_LPNSETTING_ID, LSL_LPNITEM_ID, LSL_LOCATION_TYPE, LSL_LOCATION_ID,
                                           LSL_LOCATION, LSL_LPN_ID, LSL_LPN_CODE, LSL_ITEM_ID, LSL_ITEM_SKU,
                                           LSL_ITEM_DESCRIPTION, LSL_ITEM_PRICE, LSL_ITEM_QA_STATE_ID,
                                           LSL_ITEM_QA_STATE_NAME, LSL_ITEM_LOT, LSL_ITEM_EXPIRY_DATE,
                                           LSL_ITEM_CREATED_DATE, LSL_ITEM_SERIAL, LSL_QTY_BEFORE, LSL_QTY,
                                           LSL_QTY_AFTER, LSL_UOM_ID, LSL_UOM_DESCRIPTION, LSL_PRICE, LSL_TAXES,
                                           LSL_PRICETAX, LSL_CREATED_BY, LSL_MODIFIED_BY, LSL_PACKAGING,
                                           LSL_ITEM_WEIGHT)
        VALUES (v_setting, v_lpi, r.location_type, r.location_id, r.location_code, r.lpn_id, r.lpn_code, r.item_id,
                r.item_sku, r.item_description, r.item_price, r.qa_state_id, r.qa_state_name, r.item_lot,
                r.item_expiry_date, r.item_created_date, r.item_serial, r.qty_before, r.qty, r.qty_after, r.uom_id,
                r.uom_description, r.price, r.taxes, r.pricetax, p_username, p_username, r.packaging, r.item_weight)
        RETURNING LSL_ID INTO v_line;
        INSERT INTO TIN_TRACKING_LPNS (TRL_OWNER_ID, TRL_DEPOT_ID, TRL_REASON, TRL_DOCUMENT, TRL_REF_ID, TRL_LPN_ID,
                                       TRL_LPNITEM_ID, TRL_ITEM_ID, TRL_LOT, TRL_SERIAL, TRL_EXPIRY_DATE, TRL_QTY,
                                       TRL_UOM_ID, TRL_QUALITY_STATE_ID, TRL_SRC_LPN_ID, TRL_SRC_LOCATION_TYPE,
                                       TRL_SRC_LOCATION_ID, TRL_DST_LPN_ID, TRL_DST_LOCATION_TYPE, TRL_DST_LOCATION_ID,
                                       TRL_PRICE, TRL_PRICETAX, TRL_NOTES, TRL_CREATED_BY)
        VALUES (v_inv.INVT_OWNER_ID, v_inv.INVT_DEPOT_ID, CASE WHEN r.qty > 0 THEN 'IST' ELSE 'OST' END,
                'INV-' || v_inv.INVT_ID, v_line, r.lpn_id, v_lpi, r.item_id, r.item_lot, r.item_serial,
                r.item_expiry_date, abs(r.qty), r.uom_id, r.qa_state_id,
                CASE WHEN r.qty < 0 THEN r.lpn_id END, CASE WHEN r.qty < 0 THEN v_lpn.LPN_LOCATION_TYPE END,
                CASE WHEN r.qty < 0 THEN v_lpn.LPN_LOCATION_ID END,
                CASE WHEN r.qty > 0 THEN r.lpn_id END, CASE WHEN r.qty > 0 THEN v_lpn.LPN_LOCATION_TYPE END,
                CASE WHEN r.qty > 0 THEN v_lpn.LPN_LOCATION_ID END,
                abs(r.price), abs(r.pricetax), 'Cierre del inventario ' || v_inv.INVT_NAME, p_username);
    END LOOP;
    UPDATE TMT_TASKS SET TSK_STATE = 'CA', TSK_MODIFIED_BY = p_username, TSK_MODIFIED_ON = LOCALTIMESTAMP(0),
                         TSK_VERSION = TSK_VERSION + 1
     WHERE TSK_ID IN (SELECT INVT_TASK_ID FROM TIN_INVENTORY_TASKS WHERE INVT_INVENTORY_ID = v_inv.INVT_ID
                      UNION SELECT ITRC_TASK_ID FROM TIN_INVENTORY_TASKS_RC WHERE ITRC_INVENTORY_ID = v_inv.INVT_ID)
       AND TSK_STATE NOT IN ('CO', 'CA');
    DELETE FROM TIN_INVT_SETTINGSIM WHERE INSS_INVENTORY_ID = v_inv.INVT_ID;
    UPDATE TIN_INVENTORIES
       SET INVT_STATE = 'CO', INVT_DATE_END = LOCALTIMESTAMP(0), INVT_SETTING_TYPE_ID = p_setting_type_id,
           INVT_SETTING_ID = v_setting, INVT_MODIFIED_BY = p_username, INVT_MODIFIED_ON = LOCALTIMESTAMP(0),
           INVT_VERSION = INVT_VERSION + 1
     WHERE INVT_ID = v_inv.INVT_ID;
    p_msg := 'EXIT_SUCCESS';
EXCEPTION WHEN OTHERS THEN
    p_msg := SQLERRM;
END $$;

-- ------------------------------------------------------------------------------------------
-- PK_UTIL
-- ------------------------------------------------------------------------------------------

-- Takes a block of p_increment consecutive values of sequence p_sequence_name and gives the last
-- one (the block is p_nextval - p_increment + 1 .. p_nextval). ALTER SEQUENCE holds off every
-- other nextval of the sequence until the caller's transaction ends, so the block has no gaps.
CREATE FUNCTION pk_util.sp_sequence_nextval(p_sequence_name varchar, p_increment numeric, OUT p_nextval numeric)
LANGUAGE plpgsql AS $$
DECLARE
    v_seq regclass;
    v_step bigint;
    v_first bigint;
BEGIN
    IF coalesce(p_sequence_name, '') !~ '^[A-Za-z][A-Za-z0-9_$#]*(\.[A-Za-z][A-Za-z0-9_$#]*)?$' THEN
        RAISE EXCEPTION 'Nombre de secuencia no valido: %', p_sequence_name;
    END IF;
    v_seq := to_regclass(lower(p_sequence_name));
    IF v_seq IS NULL OR (SELECT relkind FROM pg_class WHERE oid = v_seq) <> 'S' THEN
        RAISE EXCEPTION 'La secuencia % no existe', p_sequence_name;
    END IF;
    IF p_increment IS NULL OR p_increment < 1 OR p_increment <> trunc(p_increment) THEN
        RAISE EXCEPTION 'El incremento debe ser un entero mayor a cero';
    END IF;
    SELECT s.seqincrement INTO v_step FROM pg_sequence s WHERE s.seqrelid = v_seq;
    EXECUTE format('ALTER SEQUENCE %s INCREMENT BY %s', v_seq, v_step);
    v_first := nextval(v_seq);
    p_nextval := v_first + (p_increment - 1) * v_step;
    PERFORM setval(v_seq, CAST(p_nextval AS bigint));
END $$;
