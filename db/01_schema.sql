-- PRIVEREL database (PostgreSQL stands in for the Oracle server).
-- Tables and views for every entity and view class of src (names and columns as the classes give
-- them), the base tables the views read, the import wizards' staging tables, the loader log,
-- sequences, DUAL and the (empty) schemas of the PL/SQL packages, whose functions come in later
-- files (db/10_*.sql ...). Identifiers are unquoted, so PostgreSQL keeps them in lower case.
-- Views read the base tables only, so whatever a package writes shows in every view at once.

-- Package schemas: PK_X.SP_Y is the function pk_x.sp_y.
CREATE SCHEMA pk_invt_main;
CREATE SCHEMA pk_invt_inventories;
CREATE SCHEMA pk_maintenance;
CREATE SCHEMA pk_util;
CREATE SCHEMA pk_inventory;
CREATE SCHEMA pk_replenish;
CREATE SCHEMA pk_print_dpl;

-- Oracle's one-row table.
CREATE TABLE DUAL (DUMMY varchar(1) PRIMARY KEY);
INSERT INTO DUAL VALUES ('X');

-- Sequences the program names in its own SQL (Util.GetSequence); the other tables number their
-- keys from <TABLE>_SEQ below.
CREATE SEQUENCE TMT_LOADER_PROCESS_SEQ;

-- Time since a task was enabled, as the task views show it ("hh:mi:ss").
CREATE FUNCTION FN_ELAPSED_TIME(p_since timestamp) RETURNS varchar
LANGUAGE sql STABLE AS $$
    SELECT CASE WHEN p_since IS NULL THEN '00:00:00'
                ELSE lpad(floor(extract(epoch FROM LOCALTIMESTAMP(0) - p_since) / 3600)::text, 2, '0')
                     || to_char(LOCALTIMESTAMP(0) - p_since, ':MI:SS') END
$$;

-- ------------------------------------------------------------------------------------------
-- Lookup tables read by the class tables below
-- ------------------------------------------------------------------------------------------
CREATE SEQUENCE TMT_TASK_TYPES_SEQ;
CREATE TABLE TMT_TASK_TYPES (
    TTT_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_TASK_TYPES_SEQ'),
    TTT_CODE                     varchar NOT NULL UNIQUE,
    TTT_NAME                     varchar,
    TTT_DESCRIPTION              varchar,
    TTT_CREATED_BY               varchar,
    TTT_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    TTT_DELETED                  varchar NOT NULL DEFAULT 'N'
);

-- ------------------------------------------------------------------------------------------
-- Tables of the entity classes (columns exactly as the classes give them)
-- ------------------------------------------------------------------------------------------
CREATE SEQUENCE TMT_CITIES_SEQ;
CREATE TABLE TMT_CITIES (
    CIT_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_CITIES_SEQ'),
    CIT_CODE                     varchar,
    CIT_NAME                     varchar,
    CIT_DEP_ID                   bigint NOT NULL,
    CIT_STATE                    varchar,
    CIT_CREATED_BY               varchar,
    CIT_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    CIT_MODIFIED_BY              varchar,
    CIT_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    CIT_VERSION                  bigint NOT NULL DEFAULT 1,
    CIT_DELETED                  varchar NOT NULL DEFAULT 'N',
    CIT_ZIP_CODE                 varchar
);

CREATE SEQUENCE TMT_PLANTS_SEQ;
CREATE TABLE TMT_PLANTS (
    PLT_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_PLANTS_SEQ'),
    PLT_CODE                     varchar,
    PLT_NAME                     varchar,
    PLT_CONTACT                  varchar,
    PLT_CITY_ID                  bigint NOT NULL REFERENCES TMT_CITIES,
    PLT_ADDRESS                  varchar,
    PLT_PHONE1                   varchar,
    PLT_PHONE2                   varchar,
    PLT_EMAIL                    varchar,
    PLT_STATE                    varchar,
    PLT_CREATED_BY               varchar,
    PLT_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    PLT_MODIFIED_BY              varchar,
    PLT_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    PLT_VERSION                  bigint NOT NULL DEFAULT 1,
    PLT_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TMT_DEPOTS_SEQ;
CREATE TABLE TMT_DEPOTS (
    DPT_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_DEPOTS_SEQ'),
    DPT_CODE                     varchar,
    DPT_NAME                     varchar,
    DPT_PLANT_ID                 bigint NOT NULL REFERENCES TMT_PLANTS,
    DPT_STATE                    varchar,
    DPT_CREATED_BY               varchar,
    DPT_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    DPT_MODIFIED_BY              varchar,
    DPT_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    DPT_VERSION                  bigint NOT NULL DEFAULT 1,
    DPT_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TMT_OWNERS_SEQ;
CREATE TABLE TMT_OWNERS (
    OWN_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_OWNERS_SEQ'),
    OWN_UID                      varchar,
    OWN_NAME                     varchar,
    OWN_STATE                    varchar,
    OWN_PCL                      varchar,
    OWN_EMAIL                    varchar,
    OWN_PHONE1                   varchar,
    OWN_PHONE2                   varchar,
    OWN_ADDRESS                  varchar,
    OWN_CONTACT                  varchar,
    OWN_CITY_ID                  bigint NOT NULL REFERENCES TMT_CITIES,
    OWN_CREATED_BY               varchar,
    OWN_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    OWN_MODIFIED_BY              varchar,
    OWN_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    OWN_VERSION                  bigint NOT NULL DEFAULT 1,
    OWN_DELETED                  varchar NOT NULL DEFAULT 'N',
    OWN_CODE                     varchar,
    OWN_EAN13                    varchar,
    OWN_LOGO                     bytea
);

CREATE SEQUENCE TMT_OWNER_DEPOTS_SEQ;
CREATE TABLE TMT_OWNER_DEPOTS (
    ODP_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_OWNER_DEPOTS_SEQ'),
    ODP_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    ODP_DEPOT_ID                 bigint NOT NULL REFERENCES TMT_DEPOTS,
    ODP_CREATED_BY               varchar,
    ODP_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    ODP_MODIFIED_BY              varchar,
    ODP_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    ODP_VERSION                  bigint NOT NULL DEFAULT 1,
    ODP_DELETED                  varchar NOT NULL DEFAULT 'N',
    ODP_PUTAWAY_PREGENERATE      varchar,
    ODP_PUTAWAY_REG_INTERVAL     bigint,
    ODP_PUTAWAY_STRATEGY_ID      bigint,
    ODP_PICKING_STRATEGY_ID      bigint,
    ODP_ENABLE_CARTONIZACION     varchar,
    ODP_CARTONIZE_SALES_ORDERS   varchar,
    ODP_CARTONIZE_MANUFACTURING  varchar,
    ODP_SKIPTASK_WAIT_MINUTES    bigint,
    ODP_PCL                      varchar,
    ODP_EXPN_MARGIN              bigint,
    ODP_INBOUND_PRINT_LPN        varchar,
    ODP_UNDLV_LOCATION_TYPE      varchar,
    ODP_UNDLV_LOCATION_ID        bigint,
    ODP_REPLENISH_TASKS          varchar,
    ODP_PALLET_STRATEGY_ID       bigint,
    ODP_UNDLV_LOCATION           varchar,
    ODP_DELIVERY_STRATEGY_ID     bigint,
    ODP_CRSDOCK_LOCATION_TYPE    varchar,
    ODP_CRSDOCK_LOCATION_ID      bigint,
    ODP_CRSDOCK_LOCATION         varchar,
    ODP_CXS                      varchar,
    ODP_OTT_ID                   bigint,
    ODP_ENABLE_PICK_CFT          varchar,
    ODP_ENABLE_PALLET_CFT        varchar,
    ODP_PROCESSORDER_TYPE_ID     bigint,
    ODP_PROCESSTAGE_TYPE         varchar,
    ODP_PROCESSSTAGE_TYPE_ID     bigint,
    ODP_PROCESSTAGE              varchar,
    ODP_SUMINSURANCE_WEIGHT      varchar,
    ODP_UNDLV_QUALITYSTATE_ID    bigint
);

CREATE SEQUENCE TMT_ITEM_TYPES_SEQ;
CREATE TABLE TMT_ITEM_TYPES (
    ITT_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_ITEM_TYPES_SEQ'),
    ITT_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    ITT_CODE                     varchar,
    ITT_DESCRIPTION              varchar,
    ITT_CREATED_BY               varchar,
    ITT_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    ITT_MODIFIED_BY              varchar,
    ITT_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    ITT_VERSION                  bigint NOT NULL DEFAULT 1,
    ITT_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TSC_USERS_SEQ;
CREATE TABLE TSC_USERS (
    USR_ID                       bigint PRIMARY KEY DEFAULT nextval('TSC_USERS_SEQ'),
    USR_NAME                     varchar,
    USR_PASSWORD                 varchar,
    USR_DESCRIPTION              varchar,
    USR_CREATED_BY               varchar,
    USR_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    USR_MODIFIED_BY              varchar,
    USR_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    USR_VERSION                  bigint NOT NULL DEFAULT 1,
    USR_DELETED                  varchar NOT NULL DEFAULT 'N',
    USR_PWCHANGE_ON              timestamp(0),
    USR_LOCKED                   varchar
);

CREATE SEQUENCE TSC_RESOURCES_SEQ;
CREATE TABLE TSC_RESOURCES (
    RSC_ID                       bigint PRIMARY KEY DEFAULT nextval('TSC_RESOURCES_SEQ'),
    RSC_NAME                     varchar,
    RSC_DESCRIPTION              varchar,
    RSC_CREATED_BY               varchar,
    RSC_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    RSC_MODIFIED_BY              varchar,
    RSC_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    RSC_VERSION                  bigint NOT NULL DEFAULT 1,
    RSC_DELETED                  varchar NOT NULL DEFAULT 'N',
    RCS_TYPE_ID                  bigint
);

CREATE SEQUENCE TSC_GROUP_MEMBERS_SEQ;
CREATE TABLE TSC_GROUP_MEMBERS (
    GRM_ID                       bigint PRIMARY KEY DEFAULT nextval('TSC_GROUP_MEMBERS_SEQ'),
    GRM_GROUP_ID                 bigint NOT NULL,
    GRM_MEMBER_ID                bigint NOT NULL REFERENCES TSC_USERS,
    GRM_CREATED_BY               varchar,
    GRM_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    GRM_MODIFIED_BY              varchar,
    GRM_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    GRM_VERSION                  bigint NOT NULL DEFAULT 1,
    GRM_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TSC_GROUP_RESOURCES_SEQ;
CREATE TABLE TSC_GROUP_RESOURCES (
    GRR_ID                       bigint PRIMARY KEY DEFAULT nextval('TSC_GROUP_RESOURCES_SEQ'),
    GRR_GROUP_ID                 bigint NOT NULL,
    GRR_RESOURCE_ID              bigint NOT NULL REFERENCES TSC_RESOURCES,
    GRR_CREATED_BY               varchar,
    GRR_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    GRR_MODIFIED_BY              varchar,
    GRR_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    GRR_VERSION                  bigint NOT NULL DEFAULT 1,
    GRR_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TMT_PRINTERS_SEQ;
CREATE TABLE TMT_PRINTERS (
    PRT_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_PRINTERS_SEQ'),
    PRT_NAME                     varchar,
    PRT_DESCRIPTION              varchar,
    PRT_PORT                     varchar,
    PRT_PLANT_ID                 bigint NOT NULL REFERENCES TMT_PLANTS,
    PRT_CREATED_BY               varchar,
    PRT_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    PRT_MODIFIED_BY              varchar,
    PRT_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    PRT_VERSION                  bigint NOT NULL DEFAULT 1,
    PRT_DELETED                  varchar NOT NULL DEFAULT 'N',
    PRT_PROCESS_CODE             varchar
);

CREATE SEQUENCE TMT_PRINTER_USERS_SEQ;
CREATE TABLE TMT_PRINTER_USERS (
    PRM_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_PRINTER_USERS_SEQ'),
    PRM_PRINTER_ID               bigint NOT NULL REFERENCES TMT_PRINTERS,
    PRM_USER_ID                  bigint NOT NULL REFERENCES TSC_USERS,
    PRM_DEFAULT                  varchar,
    PRM_CREATED_BY               varchar,
    PRM_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    PRM_MODIFIED_BY              varchar,
    PRM_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    PRM_VERSION                  bigint NOT NULL DEFAULT 1,
    PRM_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE TABLE TMT_TASK_STATES (
    TST_CODE                     varchar PRIMARY KEY,
    TST_NAME                     varchar,
    TST_DESCRIPTION              varchar,
    TST_CREATED_BY               varchar,
    TST_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    TST_MODIFIED_BY              varchar,
    TST_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    TST_VERSION                  bigint NOT NULL DEFAULT 1,
    TST_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TMT_TASKS_SEQ;
CREATE TABLE TMT_TASKS (
    TSK_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_TASKS_SEQ'),
    TSK_NAME                     varchar,
    TSK_TYPE_ID                  bigint NOT NULL,
    TSK_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    TSK_DEPOT_ID                 bigint NOT NULL REFERENCES TMT_DEPOTS,
    TSK_PRIORITY                 bigint NOT NULL,
    TSK_ENABLED_DATE             timestamp(0),
    TSK_STATE                    varchar,
    TSK_USER_ID                  bigint REFERENCES TSC_USERS,
    TSK_CREATED_BY               varchar,
    TSK_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    TSK_MODIFIED_BY              varchar,
    TSK_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    TSK_VERSION                  bigint NOT NULL DEFAULT 1,
    TSK_DELETED                  varchar NOT NULL DEFAULT 'N',
    TSK_DESCRIPTION              varchar,
    TSK_LINES                    bigint,
    TSK_QTY                      numeric,
    TSK_DOCUMENT                 varchar,
    TSK_DATE                     timestamp(0) NOT NULL
);

CREATE TABLE TLY_LOCATION_TYPES (
    LCT_CODE                     varchar PRIMARY KEY,
    LCT_DESCRIPTION              varchar,
    LCT_CREATED_BY               varchar,
    LCT_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LCT_MODIFIED_BY              varchar,
    LCT_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LCT_VERSION                  bigint NOT NULL DEFAULT 1,
    LCT_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TLY_SECTIONS_SEQ;
CREATE TABLE TLY_SECTIONS (
    SEC_ID                       bigint PRIMARY KEY DEFAULT nextval('TLY_SECTIONS_SEQ'),
    SEC_CODE                     varchar,
    SEC_DESCRIPTION              varchar,
    SEC_DEPOT_ID                 bigint NOT NULL REFERENCES TMT_DEPOTS,
    SEC_TYPE                     varchar,
    SEC_ORDER                    smallint NOT NULL,
    SEC_STATE                    varchar,
    SEC_CREATED_BY               varchar,
    SEC_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    SEC_MODIFIED_BY              varchar,
    SEC_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    SEC_VERSION                  bigint NOT NULL DEFAULT 1,
    SEC_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TLY_LANES_SEQ;
CREATE TABLE TLY_LANES (
    LAN_ID                       bigint PRIMARY KEY DEFAULT nextval('TLY_LANES_SEQ'),
    LAN_CODE                     varchar,
    LAN_DESCRIPTION              varchar,
    LAN_SECTION_ID               bigint NOT NULL REFERENCES TLY_SECTIONS,
    LAN_TYPE                     varchar,
    LAN_STATE                    varchar,
    LAN_ORDER                    smallint NOT NULL,
    LAN_CREATED_BY               varchar,
    LAN_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LAN_MODIFIED_BY              varchar,
    LAN_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LAN_VERSION                  bigint NOT NULL DEFAULT 1,
    LAN_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TLY_TRAFFIC_AREAS_SEQ;
CREATE TABLE TLY_TRAFFIC_AREAS (
    TRA_ID                       bigint PRIMARY KEY DEFAULT nextval('TLY_TRAFFIC_AREAS_SEQ'),
    TRA_CODE                     varchar,
    TRA_DESCRIPTION              varchar,
    TRA_SECTION_ID               bigint NOT NULL REFERENCES TLY_SECTIONS,
    TRA_STATE                    varchar,
    TRA_CREATED_BY               varchar,
    TRA_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    TRA_MODIFIED_BY              varchar,
    TRA_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    TRA_VERSION                  bigint NOT NULL DEFAULT 1,
    TRA_DELETED                  varchar NOT NULL DEFAULT 'N',
    TRA_PICKING_ENABLED          varchar
);

CREATE SEQUENCE TLY_PLATFORMS_AREAS_SEQ;
CREATE TABLE TLY_PLATFORMS_AREAS (
    PTA_ID                       bigint PRIMARY KEY DEFAULT nextval('TLY_PLATFORMS_AREAS_SEQ'),
    PTA_CODE                     varchar,
    PTA_DESCRIPTION              varchar,
    PTA_DEPOT_ID                 bigint NOT NULL REFERENCES TMT_DEPOTS,
    PTA_STATE                    varchar,
    PTA_CREATED_BY               varchar,
    PTA_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    PTA_MODIFIED_BY              varchar,
    PTA_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    PTA_VERSION                  bigint NOT NULL DEFAULT 1,
    PTA_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TLY_PLATFORMS_SEQ;
CREATE TABLE TLY_PLATFORMS (
    PTF_ID                       bigint PRIMARY KEY DEFAULT nextval('TLY_PLATFORMS_SEQ'),
    PTF_CODE                     varchar,
    PTF_DESCRIPTION              varchar,
    PTF_TYPE                     varchar,
    PTF_PTFAREA_ID               bigint NOT NULL REFERENCES TLY_PLATFORMS_AREAS,
    PTF_STATE                    varchar,
    PTF_CREATED_BY               varchar,
    PTF_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    PTF_MODIFIED_BY              varchar,
    PTF_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    PTF_VERSION                  bigint NOT NULL DEFAULT 1,
    PTF_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TIN_UOMS_SEQ;
CREATE TABLE TIN_UOMS (
    UOM_ID                       bigint PRIMARY KEY DEFAULT nextval('TIN_UOMS_SEQ'),
    UOM_CODE                     varchar,
    UOM_DESCRIPTION              varchar,
    UOM_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    UOM_STATE                    varchar,
    UOM_CREATED_BY               varchar,
    UOM_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    UOM_MODIFIED_BY              varchar,
    UOM_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    UOM_VERSION                  bigint NOT NULL DEFAULT 1,
    UOM_DELETED                  varchar NOT NULL DEFAULT 'N',
    UOM_TYPE_ID                  bigint NOT NULL
);

CREATE SEQUENCE TMT_ITEM_CATEGORIES_SEQ;
CREATE TABLE TMT_ITEM_CATEGORIES (
    ITC_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_ITEM_CATEGORIES_SEQ'),
    ITC_CODE                     varchar,
    ITC_NAME                     varchar,
    ITC_DESCRIPTION              varchar,
    ITC_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    ITC_DEPOT_ID                 bigint NOT NULL REFERENCES TMT_DEPOTS,
    ITC_CREATED_BY               varchar,
    ITC_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    ITC_MODIFIED_BY              varchar,
    ITC_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    ITC_VERSION                  bigint NOT NULL DEFAULT 1,
    ITC_DELETED                  varchar NOT NULL DEFAULT 'N',
    ITC_ROOT_ID                  bigint REFERENCES TMT_ITEM_CATEGORIES,
    ITC_RSNI                     varchar,
    ITC_ITEM_LOT                 varchar,
    ITC_ITEM_SERIAL              varchar,
    ITC_ITEM_CREATED_DATE        varchar,
    ITC_ITEM_EXPIRY_DATE         varchar,
    ITC_ITEM_WEIGHING            varchar,
    ITC_ITEM_OUTBOUND_SERIAL     varchar
);

CREATE SEQUENCE TIN_INVENTORY_SETTING_TYPES_SEQ;
CREATE TABLE TIN_INVENTORY_SETTING_TYPES (
    INST_ID                      bigint PRIMARY KEY DEFAULT nextval('TIN_INVENTORY_SETTING_TYPES_SEQ'),
    INST_CODE                    varchar,
    INST_NAME                    varchar,
    INST_DESCRIPTION             varchar,
    INST_CREATED_BY              varchar,
    INST_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    INST_MODIFIED_BY             varchar,
    INST_MODIFIED_ON             timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    INST_VERSION                 bigint NOT NULL DEFAULT 1,
    INST_DELETED                 varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TIN_INVENTORY_KPIS_SEQ;
CREATE TABLE TIN_INVENTORY_KPIS (
    IKPI_ID                      bigint PRIMARY KEY DEFAULT nextval('TIN_INVENTORY_KPIS_SEQ'),
    IKPI_CODE                    varchar,
    IKPI_NAME                    varchar,
    IKPI_DESCRIPTION             varchar,
    IKPI_SQL_BASE                varchar,
    IKPI_SQL_GROUP               varchar,
    IKPI_IMAGE                   bytea,
    IKPI_EQ                      varchar,
    IKPI_CHART_TYPE              varchar,
    IKPI_SEQUENCE                bigint NOT NULL,
    IKPI_CREATED_BY              varchar,
    IKPI_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    IKPI_MODIFIED_BY             varchar,
    IKPI_MODIFIED_ON             timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    IKPI_VERSION                 bigint NOT NULL DEFAULT 1,
    IKPI_DELETED                 varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TIN_INVENTORY_USERS_SEQ;
CREATE TABLE TIN_INVENTORY_USERS (
    INVU_ID                      bigint PRIMARY KEY DEFAULT nextval('TIN_INVENTORY_USERS_SEQ'),
    INVU_INVENTORY_ID            bigint NOT NULL,
    INVU_USER_ID                 bigint NOT NULL REFERENCES TSC_USERS,
    INVU_CREATED_BY              varchar,
    INVU_CREATED_ON              timestamp(0) DEFAULT LOCALTIMESTAMP(0),
    INVU_MODIFIED_BY             varchar,
    INVU_MODIFIED_ON             timestamp(0) DEFAULT LOCALTIMESTAMP(0),
    INVU_VERSION                 numeric DEFAULT 1,
    INVU_DELETED                 varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TIN_LPN_SETTINGSLINES_SEQ;
CREATE TABLE TIN_LPN_SETTINGSLINES (
    LSL_ID                       bigint PRIMARY KEY DEFAULT nextval('TIN_LPN_SETTINGSLINES_SEQ'),
    LSL_LPNSETTING_ID            bigint NOT NULL,
    LSL_LPNITEM_ID               bigint,
    LSL_LOCATION_TYPE            varchar,
    LSL_LOCATION_ID              bigint,
    LSL_LOCATION                 varchar,
    LSL_LPN_ID                   bigint,
    LSL_LPN_CODE                 varchar,
    LSL_ITEM_ID                  bigint NOT NULL,
    LSL_ITEM_SKU                 varchar,
    LSL_ITEM_DESCRIPTION         varchar,
    LSL_ITEM_PRICE               numeric NOT NULL DEFAULT 0,
    LSL_ITEM_QA_STATE_ID         bigint NOT NULL,
    LSL_ITEM_QA_STATE_NAME       varchar,
    LSL_ITEM_LOT                 varchar,
    LSL_ITEM_EXPIRY_DATE         timestamp(0),
    LSL_ITEM_CREATED_DATE        timestamp(0),
    LSL_ITEM_SERIAL              varchar,
    LSL_QTY_BEFORE               numeric NOT NULL DEFAULT 0,
    LSL_QTY                      numeric NOT NULL DEFAULT 0,
    LSL_QTY_AFTER                numeric NOT NULL DEFAULT 0,
    LSL_UOM_ID                   bigint NOT NULL,
    LSL_UOM_DESCRIPTION          varchar,
    LSL_PRICE                    numeric NOT NULL DEFAULT 0,
    LSL_TAXES                    numeric NOT NULL DEFAULT 0,
    LSL_PRICETAX                 numeric NOT NULL DEFAULT 0,
    LSL_CREATED_BY               varchar,
    LSL_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LSL_MODIFIED_BY              varchar,
    LSL_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LSL_VERSION                  bigint NOT NULL DEFAULT 1,
    LSL_DELETED                  varchar NOT NULL DEFAULT 'N',
    LSL_PACKAGING                numeric,
    LSL_ITEM_WEIGHT              numeric
);

CREATE SEQUENCE TMT_ITEM_PRICING_LINES_SEQ;
CREATE TABLE TMT_ITEM_PRICING_LINES (
    ITPL_ID                      bigint PRIMARY KEY DEFAULT nextval('TMT_ITEM_PRICING_LINES_SEQ'),
    ITPL_PRICING_ID              bigint NOT NULL,
    ITPL_ITEM_ID                 bigint NOT NULL,
    ITPL_PREVIOUS_VALUE          numeric NOT NULL DEFAULT 0,
    ITPL_NEW_VALUE               numeric NOT NULL DEFAULT 0,
    ITPL_CREATED_BY              varchar,
    ITPL_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    ITPL_MODIFIED_BY             varchar,
    ITPL_MODIFIED_ON             timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    ITPL_VERSION                 bigint NOT NULL DEFAULT 1,
    ITPL_DELETED                 varchar NOT NULL DEFAULT 'N'
);

-- ------------------------------------------------------------------------------------------
-- Base tables behind the views (items, stock, tracking, inventories, tasks, replenishment ...)
-- ------------------------------------------------------------------------------------------

-- Quality-state types: U unrestricted, Q quality check, R restricted.
CREATE TABLE TMT_QA_STATE_TYPES (
    QAT_CODE                     varchar PRIMARY KEY,
    QAT_NAME                     varchar NOT NULL
);

CREATE SEQUENCE TMT_QUALITY_STATES_SEQ;
CREATE TABLE TMT_QUALITY_STATES (
    QST_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_QUALITY_STATES_SEQ'),
    QST_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    QST_CODE                     varchar NOT NULL,
    QST_NAME                     varchar NOT NULL,
    QST_QA_TYPE_CODE             varchar NOT NULL REFERENCES TMT_QA_STATE_TYPES,
    QST_ENABLED                  varchar NOT NULL DEFAULT 'Y',
    QST_CREATED_BY               varchar,
    QST_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    QST_MODIFIED_BY              varchar,
    QST_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    QST_VERSION                  bigint NOT NULL DEFAULT 1,
    QST_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TMT_BRANDS_SEQ;
CREATE TABLE TMT_BRANDS (
    BRD_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_BRANDS_SEQ'),
    BRD_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    BRD_NAME                     varchar NOT NULL,
    BRD_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TMT_PROVIDERS_SEQ;
CREATE TABLE TMT_PROVIDERS (
    PRV_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_PROVIDERS_SEQ'),
    PRV_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    PRV_CODE                     varchar,
    PRV_NAME                     varchar NOT NULL,
    PRV_DELETED                  varchar NOT NULL DEFAULT 'N'
);

-- Items. MAI_STATE: A active, I inactive. MAI_WEIGHING/SERIAL_NUMBER/LOT/EXPIRY_DATE/CREATED_DATE
-- are Y/N flags: whether the item's stock carries that datum. MAI_TAXES is the tax rate in percent.
CREATE SEQUENCE TMT_ITEMS_SEQ;
CREATE TABLE TMT_ITEMS (
    MAI_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_ITEMS_SEQ'),
    MAI_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    MAI_SKU                      varchar NOT NULL,
    MAI_SKU2                     varchar,
    MAI_DESCRIPTION              varchar,
    MAI_GTIN13                   varchar,
    MAI_ITEMTYPE_ID              bigint NOT NULL REFERENCES TMT_ITEM_TYPES,
    MAI_BRAND_ID                 bigint REFERENCES TMT_BRANDS,
    MAI_CATEGORY_ID              bigint REFERENCES TMT_ITEM_CATEGORIES,
    MAI_PROVIDER_ID              bigint REFERENCES TMT_PROVIDERS,
    MAI_STATE                    varchar NOT NULL DEFAULT 'A',
    MAI_SLOTTING_CLASSIFICATION  varchar,
    MAI_PRICE                    numeric NOT NULL DEFAULT 0,
    MAI_TAXES                    numeric NOT NULL DEFAULT 0,
    MAI_UOM_HANDLING_ID          bigint NOT NULL REFERENCES TIN_UOMS,
    MAI_UOM_PACKING_ID           bigint REFERENCES TIN_UOMS,
    MAI_PACKAGING                numeric,
    MAI_UOM_INBOUND_ID           bigint NOT NULL REFERENCES TIN_UOMS,
    MAI_UOM_OUTBOUND_ID          bigint NOT NULL REFERENCES TIN_UOMS,
    MAI_WEIGHING                 varchar NOT NULL DEFAULT 'N',
    MAI_SERIAL_NUMBER            varchar NOT NULL DEFAULT 'N',
    MAI_LOT                      varchar NOT NULL DEFAULT 'N',
    MAI_EXPIRY_DATE              varchar NOT NULL DEFAULT 'N',
    MAI_CREATED_DATE             varchar NOT NULL DEFAULT 'N',
    MAI_STOCK_MIN                bigint,
    MAI_STOCK_MAX                bigint,
    MAI_PICKING_MIN              bigint,
    MAI_PICKING_MAX              bigint,
    MAI_TOLERANCE                numeric,
    MAI_QA_STATE_DEFAULT         bigint NOT NULL REFERENCES TMT_QUALITY_STATES,
    MAI_SHELF_LIFE               bigint,
    MAI_CREATED_BY               varchar,
    MAI_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    MAI_MODIFIED_BY              varchar,
    MAI_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    MAI_VERSION                  bigint NOT NULL DEFAULT 1,
    MAI_DELETED                  varchar NOT NULL DEFAULT 'N',
    UNIQUE (MAI_OWNER_ID, MAI_SKU)
);

-- Additional item fields: lists (ILS) and their values (ILV).
CREATE SEQUENCE TMT_ITEMLISTS_SEQ;
CREATE TABLE TMT_ITEMLISTS (
    ILS_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_ITEMLISTS_SEQ'),
    ILS_OWNER_ID                 bigint REFERENCES TMT_OWNERS,
    ILS_NAME                     varchar NOT NULL,
    ILS_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TMT_ITEMLIST_VALUES_SEQ;
CREATE TABLE TMT_ITEMLIST_VALUES (
    ILV_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_ITEMLIST_VALUES_SEQ'),
    ILV_OWNER_ID                 bigint REFERENCES TMT_OWNERS,
    ILV_LIST_ID                  bigint NOT NULL REFERENCES TMT_ITEMLISTS,
    ILV_CODE                     varchar,
    ILV_DESCRIPTION              varchar,
    ILV_DELETED                  varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TMT_CARRIER_TYPES_SEQ;
CREATE TABLE TMT_CARRIER_TYPES (
    CRT_ID                       bigint PRIMARY KEY DEFAULT nextval('TMT_CARRIER_TYPES_SEQ'),
    CRT_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    CRT_CODE                     varchar,
    CRT_NAME                     varchar,
    CRT_DESCRIPTION              varchar,
    CRT_DELETED                  varchar NOT NULL DEFAULT 'N'
);

-- Rack positions (locations of type RCP). RCP_TYPE: P pallet, I item (picking).
CREATE SEQUENCE TLY_RACK_POSITIONS_SEQ;
CREATE TABLE TLY_RACK_POSITIONS (
    RCP_ID                       bigint PRIMARY KEY DEFAULT nextval('TLY_RACK_POSITIONS_SEQ'),
    RCP_LANE_ID                  bigint NOT NULL REFERENCES TLY_LANES,
    RCP_COLUMN                   smallint NOT NULL,
    RCP_HEIGHT                   smallint NOT NULL,
    RCP_DEPTH                    smallint NOT NULL DEFAULT 1,
    RCP_TYPE                     varchar,
    RCP_CODE                     varchar NOT NULL,
    RCP_HEIGHT_CODE              varchar,
    RCP_POSITION_CODE            varchar,
    RCP_RACK_TYPE_ID             bigint NOT NULL DEFAULT 0,
    RCP_MULTIREFERENCE           varchar,
    RCP_OWNER_ID                 bigint REFERENCES TMT_OWNERS,
    RCP_ITEM_ID                  bigint REFERENCES TMT_ITEMS,
    RCP_WIDTH_SIZE               numeric,
    RCP_HEIGHT_SIZE              numeric,
    RCP_DEPTH_SIZE               numeric,
    RCP_STATE                    varchar,
    RCP_INPUT_AREA_ID            bigint,
    RCP_SUPPLY_AREA_ID           bigint,
    RCP_PICKING_AREA_ID          bigint,
    RCP_UOM_ID                   bigint REFERENCES TIN_UOMS,
    RCP_DIMENSIONS               numeric,
    RCP_ALLOWED_LPNS             bigint,
    RCP_PIA                      varchar,
    RCP_CREATED_BY               varchar,
    RCP_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    RCP_MODIFIED_BY              varchar,
    RCP_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    RCP_VERSION                  bigint NOT NULL DEFAULT 1,
    RCP_DELETED                  varchar NOT NULL DEFAULT 'N'
);

-- LPN (license plate: pallet, box ...) types, states, and the states of its items.
CREATE SEQUENCE TIN_LPN_TYPES_SEQ;
CREATE TABLE TIN_LPN_TYPES (
    LPT_ID                       bigint PRIMARY KEY DEFAULT nextval('TIN_LPN_TYPES_SEQ'),
    LPT_CODE                     varchar NOT NULL UNIQUE,
    LPT_DESCRIPTION              varchar
);

CREATE TABLE TIN_LPN_STATES (
    LPS_CODE                     varchar PRIMARY KEY,
    LPS_DESCRIPTION              varchar
);

CREATE TABLE TIN_LPNITEM_STATES (
    LST_CODE                     varchar PRIMARY KEY,
    LST_DESCRIPTION              varchar
);

-- LPNs. The location is (LPN_LOCATION_TYPE, LPN_LOCATION_ID): RCP rack position, PTF platform,
-- TRA traffic area (VLY_LOCATIONS_VO1 gives its code).
CREATE SEQUENCE TIN_LPNS_SEQ;
CREATE TABLE TIN_LPNS (
    LPN_ID                       bigint PRIMARY KEY DEFAULT nextval('TIN_LPNS_SEQ'),
    LPN_CODE                     varchar NOT NULL,
    LPN_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    LPN_DEPOT_ID                 bigint NOT NULL REFERENCES TMT_DEPOTS,
    LPN_TYPE_ID                  bigint NOT NULL REFERENCES TIN_LPN_TYPES,
    LPN_STATE                    varchar NOT NULL DEFAULT 'A' REFERENCES TIN_LPN_STATES,
    LPN_LOCATION_TYPE            varchar REFERENCES TLY_LOCATION_TYPES,
    LPN_LOCATION_ID              bigint,
    LPN_CREATED_BY               varchar,
    LPN_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LPN_MODIFIED_BY              varchar,
    LPN_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LPN_VERSION                  bigint NOT NULL DEFAULT 1,
    LPN_DELETED                  varchar NOT NULL DEFAULT 'N'
);
CREATE UNIQUE INDEX TIN_LPNS_CODE_UK ON TIN_LPNS (LPN_OWNER_ID, LPN_DEPOT_ID, LPN_CODE);

-- Items on an LPN (stock). LPI_QTY is in LPI_UOM_ID; LPI_QTY_BOOKING is the booked part.
CREATE SEQUENCE TIN_LPNITEMS_SEQ;
CREATE TABLE TIN_LPNITEMS (
    LPI_ID                       bigint PRIMARY KEY DEFAULT nextval('TIN_LPNITEMS_SEQ'),
    LPI_LPN_ID                   bigint NOT NULL REFERENCES TIN_LPNS,
    LPI_ITEM_ID                  bigint NOT NULL REFERENCES TMT_ITEMS,
    LPI_UOM_ID                   bigint NOT NULL REFERENCES TIN_UOMS,
    LPI_QTY                      numeric NOT NULL DEFAULT 0,
    LPI_QTY_BOOKING              numeric NOT NULL DEFAULT 0,
    LPI_QA_STATE_ID              bigint NOT NULL REFERENCES TMT_QUALITY_STATES,
    LPI_STATE                    varchar NOT NULL DEFAULT 'A' REFERENCES TIN_LPNITEM_STATES,
    LPI_LOT                      varchar,
    LPI_EXPIRY_DATE              timestamp(0),
    LPI_CREATED_DATE             timestamp(0),
    LPI_WEIGHT                   numeric,
    LPI_SERIAL                   varchar,
    LPI_INBOUND_DATE             timestamp(0) DEFAULT LOCALTIMESTAMP(0),
    LPI_CREATED_BY               varchar,
    LPI_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LPI_MODIFIED_BY              varchar,
    LPI_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LPI_VERSION                  bigint NOT NULL DEFAULT 1,
    LPI_DELETED                  varchar NOT NULL DEFAULT 'N'
);

-- Additional-field values of an LPN item: field LIF_FIELD_ID (a list) holds value LIF_VALUE (a list value).
CREATE SEQUENCE TIN_LPNITEMS_FIELDS_SEQ;
CREATE TABLE TIN_LPNITEMS_FIELDS (
    LIF_ID                       bigint PRIMARY KEY DEFAULT nextval('TIN_LPNITEMS_FIELDS_SEQ'),
    LIF_LPNITEM_ID               bigint NOT NULL REFERENCES TIN_LPNITEMS,
    LIF_FIELD_ID                 bigint NOT NULL REFERENCES TMT_ITEMLISTS,
    LIF_FIELDDETAIL_ID           bigint NOT NULL DEFAULT 0,
    LIF_VALUE                    bigint NOT NULL REFERENCES TMT_ITEMLIST_VALUES,
    LIF_CREATED_BY               varchar,
    LIF_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LIF_MODIFIED_BY              varchar,
    LIF_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LIF_VERSION                  bigint NOT NULL DEFAULT 1
);

-- Movement reasons (TRL_REASON codes; RSN_NAME is what the movement screens filter on).
CREATE TABLE TMT_REASONS (
    RSN_CODE                     varchar PRIMARY KEY,
    RSN_NAME                     varchar NOT NULL,
    RSN_DIRECTION                varchar
);

-- Stock movements (tracking). Source and destination are LPN plus location at the time.
CREATE SEQUENCE TIN_TRACKING_LPNS_SEQ;
CREATE TABLE TIN_TRACKING_LPNS (
    TRL_ID                       bigint PRIMARY KEY DEFAULT nextval('TIN_TRACKING_LPNS_SEQ'),
    TRL_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    TRL_DEPOT_ID                 bigint NOT NULL REFERENCES TMT_DEPOTS,
    TRL_DATE_TRACKING            timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    TRL_REASON                   varchar NOT NULL REFERENCES TMT_REASONS,
    TRL_DOCUMENT                 varchar,
    TRL_TASK_ID                  bigint,
    TRL_REF_ID                   bigint,
    TRL_LPN_ID                   bigint NOT NULL REFERENCES TIN_LPNS,
    TRL_LPNITEM_ID               bigint,
    TRL_ITEM_ID                  bigint NOT NULL REFERENCES TMT_ITEMS,
    TRL_LOT                      varchar,
    TRL_SERIAL                   varchar,
    TRL_EXPIRY_DATE              timestamp(0),
    TRL_QTY                      numeric NOT NULL DEFAULT 0,
    TRL_UOM_ID                   bigint NOT NULL REFERENCES TIN_UOMS,
    TRL_QUALITY_STATE_ID         bigint NOT NULL REFERENCES TMT_QUALITY_STATES,
    TRL_SRC_LPN_ID               bigint,
    TRL_SRC_LOCATION_TYPE        varchar,
    TRL_SRC_LOCATION_ID          bigint,
    TRL_DST_LPN_ID               bigint,
    TRL_DST_LOCATION_TYPE        varchar,
    TRL_DST_LOCATION_ID          bigint,
    TRL_PRICE                    numeric,
    TRL_PRICETAX                 numeric,
    TRL_PROVIDER_NAME            varchar,
    TRL_CUSTOMER_NAME            varchar,
    TRL_STORE_NAME               varchar,
    TRL_NOTES                    varchar,
    TRL_CREATED_BY               varchar,
    TRL_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0)
);

-- Outbound orders, booking rules, and the stock they book.
CREATE SEQUENCE TOB_OUTBOUND_ORDERS_SEQ;
CREATE TABLE TOB_OUTBOUND_ORDERS (
    OBO_ID                       bigint PRIMARY KEY DEFAULT nextval('TOB_OUTBOUND_ORDERS_SEQ'),
    OBO_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    OBO_DEPOT_ID                 bigint NOT NULL REFERENCES TMT_DEPOTS,
    OBO_ORDER                    varchar,
    OBO_ORDER2                   varchar,
    OBO_PURCHASE_ORDER           varchar,
    OBO_INVOICE                  varchar,
    OBO_TRACKING_NUMBER          varchar,
    OBO_CREATED_BY               varchar,
    OBO_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0)
);

CREATE SEQUENCE TOB_RULES_SEQ;
CREATE TABLE TOB_RULES (
    RUL_ID                       bigint PRIMARY KEY DEFAULT nextval('TOB_RULES_SEQ'),
    RUL_NAME                     varchar NOT NULL
);

CREATE SEQUENCE TIN_LPN_BOOKINGS_SEQ;
CREATE TABLE TIN_LPN_BOOKINGS (
    LBK_ID                       bigint PRIMARY KEY DEFAULT nextval('TIN_LPN_BOOKINGS_SEQ'),
    LBK_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    LBK_DEPOT_ID                 bigint NOT NULL REFERENCES TMT_DEPOTS,
    LBK_LPNITEM_ID               bigint NOT NULL REFERENCES TIN_LPNITEMS,
    LBK_ORDER_ID                 bigint NOT NULL REFERENCES TOB_OUTBOUND_ORDERS,
    LBK_RULE_ID                  bigint REFERENCES TOB_RULES,
    LBK_QTY                      numeric NOT NULL DEFAULT 0,
    LBK_STATE                    varchar NOT NULL DEFAULT 'PE',
    LBK_CREATED_BY               varchar,
    LBK_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0)
);

-- LPN settings (stock adjustment documents). LST_STATE: PE pending, CO closed (processed).
CREATE SEQUENCE TIN_LPN_SETTINGS_SEQ;
CREATE TABLE TIN_LPN_SETTINGS (
    LST_ID                       bigint PRIMARY KEY DEFAULT nextval('TIN_LPN_SETTINGS_SEQ'),
    LST_DOCUMENT                 varchar,
    LST_NOTES                    varchar,
    LST_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    LST_DEPOT_ID                 bigint NOT NULL REFERENCES TMT_DEPOTS,
    LST_STATE                    varchar NOT NULL DEFAULT 'PE',
    LST_DATE                     timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LST_CREATED_BY               varchar,
    LST_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LST_MODIFIED_BY              varchar,
    LST_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LST_VERSION                  bigint NOT NULL DEFAULT 1,
    LST_DELETED                  varchar NOT NULL DEFAULT 'N'
);

-- Item pricing batches. ITPR_STATE: PE pending, CO closed (prices applied).
CREATE SEQUENCE TMT_ITEM_PRICING_SEQ;
CREATE TABLE TMT_ITEM_PRICING (
    ITPR_ID                      bigint PRIMARY KEY DEFAULT nextval('TMT_ITEM_PRICING_SEQ'),
    ITPR_OWNER_ID                bigint NOT NULL REFERENCES TMT_OWNERS,
    ITPR_DEPOT_ID                bigint NOT NULL REFERENCES TMT_DEPOTS,
    ITPR_DESCRIPTION             varchar,
    ITPR_DATE                    timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    ITPR_STATE                   varchar NOT NULL DEFAULT 'PE',
    ITPR_NOTES                   varchar,
    ITPR_CREATED_BY              varchar,
    ITPR_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    ITPR_MODIFIED_BY             varchar,
    ITPR_MODIFIED_ON             timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    ITPR_VERSION                 bigint NOT NULL DEFAULT 1,
    ITPR_DELETED                 varchar NOT NULL DEFAULT 'N'
);

-- Inventory types and inventories. INVT_STATE: PE pending (open), CO closed.
-- INVT_SETTING_ID is the LPN setting a closed inventory produced.
CREATE SEQUENCE TIN_INVENTORY_TYPES_SEQ;
CREATE TABLE TIN_INVENTORY_TYPES (
    IVTP_ID                      bigint PRIMARY KEY DEFAULT nextval('TIN_INVENTORY_TYPES_SEQ'),
    IVTP_CODE                    varchar NOT NULL UNIQUE,
    IVTP_DESCRIPTION             varchar,
    IVTP_DELETED                 varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TIN_INVENTORIES_SEQ;
CREATE TABLE TIN_INVENTORIES (
    INVT_ID                      bigint PRIMARY KEY DEFAULT nextval('TIN_INVENTORIES_SEQ'),
    INVT_NAME                    varchar,
    INVT_INVENTORYTYPE_ID        bigint REFERENCES TIN_INVENTORY_TYPES,
    INVT_OWNER_ID                bigint NOT NULL REFERENCES TMT_OWNERS,
    INVT_DEPOT_ID                bigint NOT NULL REFERENCES TMT_DEPOTS,
    INVT_COUNTS                  smallint NOT NULL DEFAULT 1,
    INVT_DATE_START              timestamp(0),
    INVT_DATE_END                timestamp(0),
    INVT_NOTES                   varchar,
    INVT_STATE                   varchar NOT NULL DEFAULT 'PE',
    INVT_SETTING_TYPE_ID         bigint REFERENCES TIN_INVENTORY_SETTING_TYPES,
    INVT_SETTING_ID              bigint REFERENCES TIN_LPN_SETTINGS,
    INVT_CREATED_BY              varchar,
    INVT_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    INVT_MODIFIED_BY             varchar,
    INVT_MODIFIED_ON             timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    INVT_VERSION                 bigint NOT NULL DEFAULT 1,
    INVT_DELETED                 varchar NOT NULL DEFAULT 'N'
);
ALTER TABLE TIN_INVENTORY_USERS ADD FOREIGN KEY (INVU_INVENTORY_ID) REFERENCES TIN_INVENTORIES;

-- Stock of an inventory as copied from TIN_LPNITEMS when it starts (the expected quantities).
CREATE SEQUENCE TIN_INVENTORY_LPNITEMS_SEQ;
CREATE TABLE TIN_INVENTORY_LPNITEMS (
    INVL_ID                      bigint PRIMARY KEY DEFAULT nextval('TIN_INVENTORY_LPNITEMS_SEQ'),
    INVL_INVENTORY_ID            bigint NOT NULL REFERENCES TIN_INVENTORIES,
    INVL_LPI_ID                  bigint NOT NULL,
    INVL_LPN_ID                  bigint NOT NULL REFERENCES TIN_LPNS,
    INVL_LOCATION_TYPE           varchar,
    INVL_LOCATION_ID             bigint NOT NULL DEFAULT 0,
    INVL_ITEM_ID                 bigint NOT NULL REFERENCES TMT_ITEMS,
    INVL_ITEM_PRICE              numeric NOT NULL DEFAULT 0,
    INVL_ITEM_QA_STATE_ID        bigint NOT NULL REFERENCES TMT_QUALITY_STATES,
    INVL_ITEM_LOT                varchar,
    INVL_ITEM_CREATED_DATE       timestamp(0),
    INVL_ITEM_EXPIRY_DATE        timestamp(0),
    INVL_ITEM_SERIAL             varchar,
    INVL_ITEM_WEIGHT             numeric,
    INVL_QTY                     numeric NOT NULL DEFAULT 0,
    INVL_QTY_BOOKED              numeric NOT NULL DEFAULT 0,
    INVL_UOM_ID                  bigint NOT NULL REFERENCES TIN_UOMS,
    INVL_PRICE                   numeric NOT NULL DEFAULT 0,
    INVL_TAXES                   numeric NOT NULL DEFAULT 0,
    INVL_PRICETAX                numeric NOT NULL DEFAULT 0,
    INVL_CREATED_BY              varchar,
    INVL_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0)
);

-- Tasks of an inventory (INVT_TASK_ID = TMT_TASKS.TSK_ID); INVT_COUNT is the count number
-- (1..INVT_COUNTS); INVT_TYPE: U by user, L by location.
CREATE SEQUENCE TIN_INVENTORY_TASKS_SEQ;
CREATE TABLE TIN_INVENTORY_TASKS (
    INVT_ID                      bigint PRIMARY KEY DEFAULT nextval('TIN_INVENTORY_TASKS_SEQ'),
    INVT_INVENTORY_ID            bigint NOT NULL REFERENCES TIN_INVENTORIES,
    INVT_TASK_ID                 bigint NOT NULL REFERENCES TMT_TASKS,
    INVT_COUNT                   smallint NOT NULL DEFAULT 1,
    INVT_TYPE                    varchar,
    INVT_CURRENT_LINE            bigint,
    INVT_CREATED_BY              varchar,
    INVT_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0)
);

-- Locations given to an inventory task. INTL_STATE: PE pending, CO counted.
CREATE SEQUENCE TIN_INVENTORY_TASKLINES_SEQ;
CREATE TABLE TIN_INVENTORY_TASKLINES (
    INTL_ID                      bigint PRIMARY KEY DEFAULT nextval('TIN_INVENTORY_TASKLINES_SEQ'),
    INTL_INVENTORY_ID            bigint NOT NULL REFERENCES TIN_INVENTORIES,
    INTL_INVT_ID                 bigint NOT NULL REFERENCES TIN_INVENTORY_TASKS ON DELETE CASCADE,
    INTL_TASK_ID                 bigint NOT NULL REFERENCES TMT_TASKS,
    INTL_LINE                    bigint NOT NULL DEFAULT 1,
    INTL_LOCATION_TYPE           varchar NOT NULL,
    INTL_LOCATION_ID             bigint NOT NULL,
    INTL_STATE                   varchar NOT NULL DEFAULT 'PE',
    INTL_CREATED_BY              varchar,
    INTL_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0)
);

-- Count lines: what a task counted (INVC_COUNT = count number). INVC_TASKTYPE: I inventory task,
-- R recount (INVC_TASKREF_ID = the recount line ITRC_ID).
CREATE SEQUENCE TIN_INVENTORY_COUNTS_SEQ;
CREATE TABLE TIN_INVENTORY_COUNTS (
    INVC_ID                      bigint PRIMARY KEY DEFAULT nextval('TIN_INVENTORY_COUNTS_SEQ'),
    INVC_INVENTORY_ID            bigint NOT NULL REFERENCES TIN_INVENTORIES,
    INVC_TASK_ID                 bigint NOT NULL REFERENCES TMT_TASKS,
    INVC_TASKTYPE                varchar NOT NULL DEFAULT 'I',
    INVC_TASKREF_ID              bigint NOT NULL DEFAULT 0,
    INVC_COUNT                   bigint NOT NULL DEFAULT 1,
    INVC_LOCATION_TYPE           varchar,
    INVC_LOCATION_ID             bigint NOT NULL DEFAULT 0,
    INVC_LPN_ID                  bigint NOT NULL REFERENCES TIN_LPNS,
    INVC_LPI_ID                  bigint,
    INVC_ITEM_ID                 bigint NOT NULL REFERENCES TMT_ITEMS,
    INVC_ITEM_LOT                varchar,
    INVC_ITEM_CREATED_DATE       timestamp(0),
    INVC_ITEM_EXPIRY_DATE        timestamp(0),
    INVC_ITEM_SERIAL             varchar,
    INVC_ITEM_WEIGHT             numeric,
    INVC_ITEM_QA_STATE_ID        bigint NOT NULL REFERENCES TMT_QUALITY_STATES,
    INVC_QTY                     numeric NOT NULL DEFAULT 0,
    INVC_UOM_ID                  bigint NOT NULL REFERENCES TIN_UOMS,
    INVC_USERTASK                varchar,
    INVC_CREATED_BY              varchar,
    INVC_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    INVC_MODIFIED_BY             varchar,
    INVC_MODIFIED_ON             timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    INVC_VERSION                 bigint NOT NULL DEFAULT 1,
    INVC_DELETED                 varchar NOT NULL DEFAULT 'N'
);

-- Recount tasks of an inventory: one line per stock line to count again.
CREATE SEQUENCE TIN_INVENTORY_TASKS_RC_SEQ;
CREATE TABLE TIN_INVENTORY_TASKS_RC (
    ITRC_ID                      bigint PRIMARY KEY DEFAULT nextval('TIN_INVENTORY_TASKS_RC_SEQ'),
    ITRC_INVENTORY_ID            bigint NOT NULL REFERENCES TIN_INVENTORIES,
    ITRC_TASK_ID                 bigint NOT NULL REFERENCES TMT_TASKS,
    ITRC_COUNT                   smallint NOT NULL DEFAULT 1,
    ITRC_LOCATION_TYPE           varchar,
    ITRC_LOCATION_ID             bigint NOT NULL DEFAULT 0,
    ITRC_LPN_ID                  bigint NOT NULL REFERENCES TIN_LPNS,
    ITRC_ITEM_ID                 bigint NOT NULL REFERENCES TMT_ITEMS,
    ITRC_ITEM_LOT                varchar,
    ITRC_ITEM_CREATED_DATE       timestamp(0),
    ITRC_ITEM_EXPIRY_DATE        timestamp(0),
    ITRC_ITEM_SERIAL             varchar,
    ITRC_ITEM_WEIGHT             numeric,
    ITRC_ITEM_QA_STATE_ID        bigint NOT NULL REFERENCES TMT_QUALITY_STATES,
    ITRC_QTY                     numeric,
    ITRC_UOM_ID                  bigint NOT NULL REFERENCES TIN_UOMS,
    ITRC_CREATED_BY              varchar,
    ITRC_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0)
);

-- Close-inventory simulation: a header per preview and the settings lines it would produce
-- (codes and names kept as text, since a counted LPN may not exist yet).
CREATE SEQUENCE TIN_INVT_SETTINGSIM_SEQ;
CREATE TABLE TIN_INVT_SETTINGSIM (
    INSS_ID                      bigint PRIMARY KEY DEFAULT nextval('TIN_INVT_SETTINGSIM_SEQ'),
    INSS_INVENTORY_ID            bigint NOT NULL REFERENCES TIN_INVENTORIES,
    INSS_SETTING_TYPE_ID         bigint REFERENCES TIN_INVENTORY_SETTING_TYPES,
    INSS_CREATED_BY              varchar,
    INSS_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0)
);

CREATE SEQUENCE TIN_INVT_SETTINGLINES_SIM_SEQ;
CREATE TABLE TIN_INVT_SETTINGLINES_SIM (
    INSL_ID                      bigint PRIMARY KEY DEFAULT nextval('TIN_INVT_SETTINGLINES_SIM_SEQ'),
    INSL_SETTINGSIM_ID           bigint NOT NULL REFERENCES TIN_INVT_SETTINGSIM ON DELETE CASCADE,
    INSL_LOCATION_TYPE           varchar,
    INSL_LOCATION_ID             bigint,
    INSL_LOCATION                varchar,
    INSL_LPN_ID                  bigint,
    INSL_LPN_CODE                varchar,
    INSL_LPI_ID                  bigint,
    INSL_ITEM_ID                 bigint NOT NULL REFERENCES TMT_ITEMS,
    INSL_ITEM_SKU                varchar,
    INSL_ITEM_DESCRIPTION        varchar,
    INSL_ITEM_PRICE              numeric NOT NULL DEFAULT 0,
    INSL_ITEM_LOT                varchar,
    INSL_ITEM_EXPIRY_DATE        timestamp(0),
    INSL_ITEM_CREATED_DATE       timestamp(0),
    INSL_ITEM_SERIAL             varchar,
    INSL_ITEM_WEIGHT             numeric,
    INSL_ITEM_QA_STATE_ID        bigint NOT NULL REFERENCES TMT_QUALITY_STATES,
    INSL_QTY_BEFORE              numeric NOT NULL DEFAULT 0,
    INSL_QTY                     numeric NOT NULL DEFAULT 0,
    INSL_QTY_AFTER               numeric NOT NULL DEFAULT 0,
    INSL_UOM_ID                  bigint NOT NULL REFERENCES TIN_UOMS,
    INSL_PRICE                   numeric NOT NULL DEFAULT 0,
    INSL_TAXES                   numeric NOT NULL DEFAULT 0,
    INSL_PRICETAX                numeric NOT NULL DEFAULT 0
);

-- Cycle counts: types, headers (CYCT_STATE = task state code) and their task lines.
CREATE SEQUENCE TIN_CYCLE_COUNTING_TYPES_SEQ;
CREATE TABLE TIN_CYCLE_COUNTING_TYPES (
    CCTT_ID                      bigint PRIMARY KEY DEFAULT nextval('TIN_CYCLE_COUNTING_TYPES_SEQ'),
    CCTT_NAME                    varchar NOT NULL,
    CCTT_DESCRIPTION             varchar,
    CCTT_DELETED                 varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TIN_CYCLE_COUNTINGS_SEQ;
CREATE TABLE TIN_CYCLE_COUNTINGS (
    CYCT_ID                      bigint PRIMARY KEY DEFAULT nextval('TIN_CYCLE_COUNTINGS_SEQ'),
    CYCT_NAME                    varchar,
    CYCT_OWNER_ID                bigint NOT NULL REFERENCES TMT_OWNERS,
    CYCT_DEPOT_ID                bigint NOT NULL REFERENCES TMT_DEPOTS,
    CYCT_CYCLE_TYPE_ID           bigint NOT NULL REFERENCES TIN_CYCLE_COUNTING_TYPES,
    CYCT_STATE                   varchar NOT NULL DEFAULT 'PE' REFERENCES TMT_TASK_STATES,
    CYCT_CREATED_BY              varchar,
    CYCT_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    CYCT_DELETED                 varchar NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE TIN_CYCLE_COUNTING_TASKS_SEQ;
CREATE TABLE TIN_CYCLE_COUNTING_TASKS (
    CYCT_ID                      bigint PRIMARY KEY DEFAULT nextval('TIN_CYCLE_COUNTING_TASKS_SEQ'),
    CYCT_CYCLE_COUNTING_ID       bigint NOT NULL REFERENCES TIN_CYCLE_COUNTINGS,
    CYCT_TASK_ID                 bigint NOT NULL REFERENCES TMT_TASKS,
    CYCT_LPNITEM_ID              bigint NOT NULL,
    CYCT_LPN_ID                  bigint NOT NULL REFERENCES TIN_LPNS,
    CYCT_LOCATION_TYPE           varchar,
    CYCT_LOCATION_ID             bigint NOT NULL DEFAULT 0,
    CYCT_ITEM_ID                 bigint NOT NULL REFERENCES TMT_ITEMS,
    CYCT_ITEM_LOT                varchar,
    CYCT_ITEM_CREATED_DATE       timestamp(0),
    CYCT_ITEM_EXPIRY_DATE        timestamp(0),
    CYCT_ITEM_SERIAL             varchar,
    CYCT_ITEM_QA_STATE_ID        bigint NOT NULL REFERENCES TMT_QUALITY_STATES,
    CYCT_QTY                     numeric,
    CYCT_QTY_COUNT               numeric,
    CYCT_UOM_ID                  bigint NOT NULL REFERENCES TIN_UOMS,
    CYCT_CREATED_BY              varchar,
    CYCT_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0)
);

-- Task types a user may take, per owner and depot.
CREATE SEQUENCE TSC_USERS_TASKTYPES_SEQ;
CREATE TABLE TSC_USERS_TASKTYPES (
    TTU_ID                       bigint PRIMARY KEY DEFAULT nextval('TSC_USERS_TASKTYPES_SEQ'),
    TTU_USER_ID                  bigint NOT NULL REFERENCES TSC_USERS,
    TTU_TASKTYPE_ID              bigint NOT NULL REFERENCES TMT_TASK_TYPES,
    TTU_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    TTU_DEPOT_ID                 bigint NOT NULL REFERENCES TMT_DEPOTS,
    TTU_CREATED_BY               varchar,
    TTU_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0)
);

-- Sign-ins of users (LOG_LOG_TYPE: I sign-in at a terminal, O sign-out, W sign-in at the desktop
-- client). The connected-user views take each user's latest row.
CREATE SEQUENCE TSC_USER_LOGS_SEQ;
CREATE TABLE TSC_USER_LOGS (
    LOG_ID                       bigint PRIMARY KEY DEFAULT nextval('TSC_USER_LOGS_SEQ'),
    LOG_USER_ID                  bigint NOT NULL REFERENCES TSC_USERS,
    LOG_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    LOG_DEPOT_ID                 bigint NOT NULL REFERENCES TMT_DEPOTS,
    LOG_DATE                     timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    LOG_LOG_TYPE                 varchar NOT NULL
);

-- Inbound (receiving) tasks.
CREATE SEQUENCE TIB_INBOUND_TASKS_SEQ;
CREATE TABLE TIB_INBOUND_TASKS (
    TIB_ID                       bigint PRIMARY KEY DEFAULT nextval('TIB_INBOUND_TASKS_SEQ'),
    TIB_TASK_ID                  bigint NOT NULL REFERENCES TMT_TASKS,
    TIB_PACKINGSLIP_ID           varchar,
    TIB_ORDER_ID                 varchar,
    TIB_CREATED_BY               varchar,
    TIB_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0)
);

-- Replenishment: picking locations with stock limits, the forecast of what to bring, and the
-- replenish tasks (move TRP_QTY_REQUEST from a source LPN item to the destination).
CREATE SEQUENCE TRP_REPLENISH_LOCATIONS_SEQ;
CREATE TABLE TRP_REPLENISH_LOCATIONS (
    RPL_ID                       bigint PRIMARY KEY DEFAULT nextval('TRP_REPLENISH_LOCATIONS_SEQ'),
    RPL_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    RPL_DEPOT_ID                 bigint NOT NULL REFERENCES TMT_DEPOTS,
    RPL_LOCATION_ID              bigint NOT NULL REFERENCES TLY_RACK_POSITIONS,
    RPL_ITEM_ID                  bigint NOT NULL REFERENCES TMT_ITEMS,
    RPL_STOCK_MIN                numeric NOT NULL DEFAULT 0,
    RPL_STOCK_MAX                numeric NOT NULL DEFAULT 0,
    RPL_CREATED_BY               varchar,
    RPL_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    RPL_MODIFIED_BY              varchar,
    RPL_MODIFIED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    RPL_DELETED                  varchar NOT NULL DEFAULT 'N',
    UNIQUE (RPL_LOCATION_ID, RPL_ITEM_ID)
);

CREATE SEQUENCE TRP_REPLENISH_FORECAST_SEQ;
CREATE TABLE TRP_REPLENISH_FORECAST (
    RPF_ID                       bigint PRIMARY KEY DEFAULT nextval('TRP_REPLENISH_FORECAST_SEQ'),
    RPF_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    RPF_DEPOT_ID                 bigint NOT NULL REFERENCES TMT_DEPOTS,
    RPF_RPL_ID                   bigint NOT NULL REFERENCES TRP_REPLENISH_LOCATIONS,
    RPF_RCP_CODE                 varchar,
    RPF_LPNITEM_ID               bigint,
    RPF_LPN_CODE                 varchar,
    RPF_MAI_ID                   bigint,
    RPF_MAI_SKU                  varchar,
    RPF_MAI_DESCRIPTION          varchar,
    RPF_RPL_STOCK_MIN            numeric,
    RPF_RPL_STOCK_MAX            numeric,
    RPF_LPI_QTY                  numeric,
    RPF_STR_NAME                 varchar,
    RPF_RPA_PARTIAL_ALLOCATED    varchar,
    RPF_CREATED_BY               varchar,
    RPF_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0)
);

CREATE SEQUENCE TRP_REPLENISH_TASKS_SEQ;
CREATE TABLE TRP_REPLENISH_TASKS (
    TRP_ID                       bigint PRIMARY KEY DEFAULT nextval('TRP_REPLENISH_TASKS_SEQ'),
    TRP_OWNER_ID                 bigint NOT NULL REFERENCES TMT_OWNERS,
    TRP_DEPOT_ID                 bigint NOT NULL REFERENCES TMT_DEPOTS,
    TRP_TASK_ID                  bigint NOT NULL REFERENCES TMT_TASKS,
    TRP_LPN_SRC_ID               bigint NOT NULL REFERENCES TIN_LPNS,
    TRP_LPNITEM_SRC_ID           bigint NOT NULL REFERENCES TIN_LPNITEMS,
    TRP_LPN_LOCATION_SRC_TYPE    varchar,
    TRP_LPN_LOCATION_SRC_ID      bigint NOT NULL DEFAULT 0,
    TRP_LPN_DST_ID               bigint NOT NULL DEFAULT 0,
    TRP_LPN_LOCATION_DST_TYPE    varchar,
    TRP_LPN_LOCATION_DST_ID      bigint,
    TRP_QTY_REQUEST              numeric NOT NULL DEFAULT 0,
    TRP_QTY_CONFIRMED            numeric,
    TRP_CREATED_BY               varchar,
    TRP_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0)
);

-- ------------------------------------------------------------------------------------------
-- Import wizards: staging tables loaded by SQL*Loader from the CSV each wizard's Form2 writes
-- (columns in the CSV's order), and the loader log the import packages write.
-- ------------------------------------------------------------------------------------------
CREATE TABLE TIN_LPN_TRANSFER_LOADER (
    LTLD_PROCESS_ID              bigint NOT NULL,
    LTLD_OWNER_ID                bigint,
    LTLD_DEPOT_ID                bigint,
    LTLD_LINE_IDX                bigint NOT NULL,
    LTLD_LPN_SRC                 varchar,
    LTLD_SKU                     varchar,
    LTLD_LOT                     varchar,
    LTLD_QTY                     numeric,
    LTLD_LPN_DST                 varchar,
    LTLD_LOCATION_DST            varchar,
    LTLD_CREATED_BY              varchar,
    LTLD_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    PRIMARY KEY (LTLD_PROCESS_ID, LTLD_LINE_IDX)
);

CREATE TABLE TIN_LPN_RELOCATE_LOADER (
    LRLD_PROCESS_ID              bigint NOT NULL,
    LRLD_OWNER_ID                bigint,
    LRLD_DEPOT_ID                bigint,
    LRLD_LINE_IDX                bigint NOT NULL,
    LRLD_LPN_CODE                varchar,
    LRLD_LOCATION                varchar,
    LRLD_CREATED_BY              varchar,
    LRLD_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    PRIMARY KEY (LRLD_PROCESS_ID, LRLD_LINE_IDX)
);

-- Dates arrive as the sheet's text; the import package reads them.
CREATE TABLE TIN_LPN_SETTINGS_LOADER (
    LSLD_PROCESS_ID              bigint NOT NULL,
    LSLD_LPNSETTING_ID           bigint,
    LSLD_LINE_IDX                bigint NOT NULL,
    LSLD_LPN_CODE                varchar,
    LSLD_LOCATION                varchar,
    LSLD_ITEM_SKU                varchar,
    LSLD_ITEM_QA_STATE           varchar,
    LSLD_ITEM_LOT                varchar,
    LSLD_ITEM_EXPIRY_DATE        varchar,
    LSLD_ITEM_CREATED_DATE       varchar,
    LSLD_ITEM_SERIAL             varchar,
    LSLD_QTY                     numeric,
    LSLD_CREATED_BY              varchar,
    LSLD_CREATED_ON              timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    PRIMARY KEY (LSLD_PROCESS_ID, LSLD_LINE_IDX)
);

-- The item-pricing CSV names its line column LSLD_LINE_IDX (InterfaceItemPricingForm2).
CREATE TABLE TMT_ITEM_PRICING_LOADER (
    IPL_PROCESS_ID               bigint NOT NULL,
    IPL_ITEMPRICING_ID           bigint,
    LSLD_LINE_IDX                bigint NOT NULL,
    IPL_ITEM_SKU                 varchar,
    IPL_NEW_VALUE                numeric,
    IPL_CREATED_BY               varchar,
    IPL_CREATED_ON               timestamp(0) NOT NULL DEFAULT LOCALTIMESTAMP(0),
    PRIMARY KEY (IPL_PROCESS_ID, LSLD_LINE_IDX)
);

-- RPLD_CREATED_ON arrives as dd/MM/yyyy text.
CREATE TABLE TRP_REPLENISH_LOC_LOADER (
    RPLD_PROCESS_ID              bigint NOT NULL,
    RPLD_OWNER_ID                bigint,
    RPLD_DEPOT_ID                bigint,
    RPLD_LINE_IDX                bigint NOT NULL,
    RPLD_LOCATION                varchar,
    RPLD_SKU                     varchar,
    RPLD_STOCK_MIN               numeric,
    RPLD_STOCK_MAX               numeric,
    RPLD_CREATED_BY              varchar,
    RPLD_CREATED_ON              varchar,
    PRIMARY KEY (RPLD_PROCESS_ID, RPLD_LINE_IDX)
);

-- Messages of an import run (ILDRG_PROCESS_ID = the loader process id, ILDRG_LINE = CSV line).
CREATE SEQUENCE TMT_LOADER_LOG_SEQ;
CREATE TABLE TMT_LOADER_LOG (
    ILDRG_ID                     bigint PRIMARY KEY DEFAULT nextval('TMT_LOADER_LOG_SEQ'),
    ILDRG_PROCESS_ID             bigint NOT NULL,
    ILDRG_LINE                   bigint,
    ILDRG_ERROR_MESSAGE          varchar,
    ILDRG_CREATED_BY             varchar,
    ILDRG_CREATED_ON             timestamp(0) DEFAULT LOCALTIMESTAMP(0)
);
CREATE INDEX TMT_LOADER_LOG_PROCESS_IX ON TMT_LOADER_LOG (ILDRG_PROCESS_ID);
-- ------------------------------------------------------------------------------------------
-- Views (the V*_VO* classes), over the base tables above
-- ------------------------------------------------------------------------------------------

-- Every location with its code: RCP rack position, PTF platform, TRA traffic area.
CREATE VIEW VLY_LOCATIONS_VO1 AS
SELECT CAST('RCP' AS varchar) AS LOCATION_TYPE, r.RCP_ID AS LOCATION_ID, r.RCP_CODE AS LOCATION_CODE,
       s.SEC_DEPOT_ID AS DEPOT_ID, r.RCP_DELETED AS LOCATION_DELETED
  FROM TLY_RACK_POSITIONS r
  JOIN TLY_LANES l ON l.LAN_ID = r.RCP_LANE_ID
  JOIN TLY_SECTIONS s ON s.SEC_ID = l.LAN_SECTION_ID
UNION ALL
SELECT CAST('PTF' AS varchar), p.PTF_ID, p.PTF_CODE, a.PTA_DEPOT_ID, p.PTF_DELETED
  FROM TLY_PLATFORMS p
  JOIN TLY_PLATFORMS_AREAS a ON a.PTA_ID = p.PTF_PTFAREA_ID
UNION ALL
SELECT CAST('TRA' AS varchar), t.TRA_ID, t.TRA_CODE, s.SEC_DEPOT_ID, t.TRA_DELETED
  FROM TLY_TRAFFIC_AREAS t
  JOIN TLY_SECTIONS s ON s.SEC_ID = t.TRA_SECTION_ID;

-- Each user's latest sign-in row per owner and depot; connected while it is not a sign-out.
CREATE VIEW VSC_USER_LASTLOGS_VO1 AS
SELECT DISTINCT ON (LOG_USER_ID, LOG_OWNER_ID, LOG_DEPOT_ID) *
  FROM TSC_USER_LOGS
 ORDER BY LOG_USER_ID, LOG_OWNER_ID, LOG_DEPOT_ID, LOG_DATE DESC, LOG_ID DESC;

CREATE VIEW VMT_ITEMLIST_VALUES_VO1 AS
SELECT v.ILV_ID, v.ILV_OWNER_ID, v.ILV_CODE, v.ILV_DESCRIPTION, v.ILV_LIST_ID, s.ILS_NAME
  FROM TMT_ITEMLIST_VALUES v
  JOIN TMT_ITEMLISTS s ON s.ILS_ID = v.ILV_LIST_ID
 WHERE v.ILV_DELETED = 'N';

CREATE VIEW VIN_LPNITEMS_FIELDS_VO1 AS
SELECT f.LIF_ID, f.LIF_LPNITEM_ID, f.LIF_FIELD_ID, s.ILS_ID, s.ILS_NAME, f.LIF_FIELDDETAIL_ID, f.LIF_VALUE,
       v.ILV_DESCRIPTION
  FROM TIN_LPNITEMS_FIELDS f
  JOIN TMT_ITEMLISTS s ON s.ILS_ID = f.LIF_FIELD_ID
  LEFT JOIN TMT_ITEMLIST_VALUES v ON v.ILV_ID = f.LIF_VALUE;

CREATE VIEW VIN_REPLENISH_TASKS_VO1 AS
SELECT trp.TRP_ID, trp.TRP_OWNER_ID, trp.TRP_DEPOT_ID, trp.TRP_TASK_ID, t.TSK_NAME, t.TSK_STATE, ts.TST_NAME,
       t.TSK_PRIORITY, t.TSK_USER_ID, u.USR_NAME, m.MAI_SKU, m.MAI_DESCRIPTION, m.MAI_PACKAGING,
       uh.UOM_CODE AS UOM_HANDLING_CODE, up.UOM_CODE AS UOM_PACKING_CODE,
       lpi.LPI_LOT, lpi.LPI_CREATED_DATE, lpi.LPI_EXPIRY_DATE, lpi.LPI_SERIAL,
       trp.TRP_LPN_SRC_ID, ls.LPN_CODE AS LPN_SRC_CODE, trp.TRP_LPNITEM_SRC_ID,
       trp.TRP_LPN_LOCATION_SRC_ID, lcs.LOCATION_CODE AS TRP_LPN_LOCATION_SRC_DESC,
       trp.TRP_LPN_DST_ID, ld.LPN_CODE AS LPN_DST_CODE, lcd.LOCATION_CODE AS TRP_LPN_LOCATION_DST_DESC,
       trp.TRP_QTY_REQUEST, trp.TRP_QTY_CONFIRMED, trp.TRP_CREATED_BY, trp.TRP_CREATED_ON
  FROM TRP_REPLENISH_TASKS trp
  JOIN TMT_TASKS t ON t.TSK_ID = trp.TRP_TASK_ID
  LEFT JOIN TMT_TASK_STATES ts ON ts.TST_CODE = t.TSK_STATE
  LEFT JOIN TSC_USERS u ON u.USR_ID = t.TSK_USER_ID
  JOIN TIN_LPNITEMS lpi ON lpi.LPI_ID = trp.TRP_LPNITEM_SRC_ID
  JOIN TMT_ITEMS m ON m.MAI_ID = lpi.LPI_ITEM_ID
  LEFT JOIN TIN_UOMS uh ON uh.UOM_ID = m.MAI_UOM_HANDLING_ID
  LEFT JOIN TIN_UOMS up ON up.UOM_ID = m.MAI_UOM_PACKING_ID
  LEFT JOIN TIN_LPNS ls ON ls.LPN_ID = trp.TRP_LPN_SRC_ID
  LEFT JOIN TIN_LPNS ld ON ld.LPN_ID = trp.TRP_LPN_DST_ID
  LEFT JOIN VLY_LOCATIONS_VO1 lcs ON lcs.LOCATION_TYPE = trp.TRP_LPN_LOCATION_SRC_TYPE AND lcs.LOCATION_ID = trp.TRP_LPN_LOCATION_SRC_ID
  LEFT JOIN VLY_LOCATIONS_VO1 lcd ON lcd.LOCATION_TYPE = trp.TRP_LPN_LOCATION_DST_TYPE AND lcd.LOCATION_ID = trp.TRP_LPN_LOCATION_DST_ID;

CREATE VIEW VMT_CARRIER_TYPES_VO1 AS
SELECT CAST(CRT_ID AS numeric) AS CRT_ID, CAST(CRT_OWNER_ID AS numeric) AS CRT_OWNER_ID, CRT_CODE, CRT_NAME, CRT_DESCRIPTION
  FROM TMT_CARRIER_TYPES
 WHERE CRT_DELETED = 'N';

CREATE VIEW VIN_INVENTORY_TASKS_VO1 AS
SELECT INVT_ID, INVT_INVENTORY_ID, INVT_TASK_ID, INVT_COUNT, INVT_TYPE, INVT_CURRENT_LINE
  FROM TIN_INVENTORY_TASKS;

CREATE VIEW VIN_INVENTORY_TASKUSERS_VO1 AS
SELECT t.TSK_ID AS TASK_ID, t.TSK_STATE, u.USR_NAME, loc.LOCATION_CODE, it.INVT_COUNT
  FROM TIN_INVENTORY_TASKLINES tl
  JOIN TIN_INVENTORY_TASKS it ON it.INVT_ID = tl.INTL_INVT_ID
  JOIN TMT_TASKS t ON t.TSK_ID = tl.INTL_TASK_ID
  LEFT JOIN TSC_USERS u ON u.USR_ID = t.TSK_USER_ID
  JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = tl.INTL_LOCATION_TYPE AND loc.LOCATION_ID = tl.INTL_LOCATION_ID;

CREATE VIEW VIN_INVENTORY_USERS_VO1 AS
SELECT iu.INVU_ID, iu.INVU_INVENTORY_ID, iu.INVU_USER_ID, u.USR_ID, u.USR_NAME
  FROM TIN_INVENTORY_USERS iu
  JOIN TSC_USERS u ON u.USR_ID = iu.INVU_USER_ID
 WHERE iu.INVU_DELETED = 'N';

CREATE VIEW VIN_INVENTORY_TASKLINES_VO2 AS
SELECT tl.INTL_ID, tl.INTL_INVENTORY_ID, tl.INTL_INVT_ID, tl.INTL_TASK_ID, tl.INTL_LINE,
       tl.INTL_LOCATION_TYPE, tl.INTL_LOCATION_ID, loc.LOCATION_CODE AS INTL_LOCATION, tl.INTL_STATE
  FROM TIN_INVENTORY_TASKLINES tl
  LEFT JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = tl.INTL_LOCATION_TYPE AND loc.LOCATION_ID = tl.INTL_LOCATION_ID;

CREATE VIEW VIN_INVENTORY_TASKLINES_VO3 AS
SELECT tl.INTL_ID, tl.INTL_INVENTORY_ID, tl.INTL_TASK_ID, it.INVT_COUNT, loc.LOCATION_CODE AS INTL_LOCATION,
       t.TSK_STATE, ts.TST_NAME, u.USR_NAME,
       (SELECT count(*) FROM TIN_INVENTORY_LPNITEMS l
         WHERE l.INVL_INVENTORY_ID = tl.INTL_INVENTORY_ID AND l.INVL_LOCATION_TYPE = tl.INTL_LOCATION_TYPE
           AND l.INVL_LOCATION_ID = tl.INTL_LOCATION_ID) AS INTL_LPNITEMS
  FROM TIN_INVENTORY_TASKLINES tl
  JOIN TIN_INVENTORY_TASKS it ON it.INVT_ID = tl.INTL_INVT_ID
  JOIN TMT_TASKS t ON t.TSK_ID = tl.INTL_TASK_ID
  LEFT JOIN TMT_TASK_STATES ts ON ts.TST_CODE = t.TSK_STATE
  LEFT JOIN TSC_USERS u ON u.USR_ID = t.TSK_USER_ID
  LEFT JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = tl.INTL_LOCATION_TYPE AND loc.LOCATION_ID = tl.INTL_LOCATION_ID;

CREATE VIEW VMT_ITEM_PRICING_LINES_VO1 AS
SELECT pl.ITPL_ID, pl.ITPL_PRICING_ID, pl.ITPL_ITEM_ID, m.MAI_SKU AS ITPL_ITEM_SKU,
       m.MAI_DESCRIPTION AS ITPL_ITEM_DESCRIPTION, pl.ITPL_PREVIOUS_VALUE, pl.ITPL_NEW_VALUE
  FROM TMT_ITEM_PRICING_LINES pl
  JOIN TMT_ITEMS m ON m.MAI_ID = pl.ITPL_ITEM_ID
 WHERE pl.ITPL_DELETED = 'N';

CREATE VIEW VMT_ITEM_PRICING_VO1 AS
SELECT p.ITPR_ID, p.ITPR_OWNER_ID, p.ITPR_DEPOT_ID, p.ITPR_DESCRIPTION, p.ITPR_DATE, p.ITPR_STATE, p.ITPR_NOTES,
       CAST((SELECT count(*) FROM TMT_ITEM_PRICING_LINES pl
              WHERE pl.ITPL_PRICING_ID = p.ITPR_ID AND pl.ITPL_DELETED = 'N') AS numeric) AS ITPR_LINES
  FROM TMT_ITEM_PRICING p
 WHERE p.ITPR_DELETED = 'N';

CREATE VIEW VIN_INVENTORY_COUNTS_VO1 AS
SELECT c.INVC_ID, c.INVC_INVENTORY_ID, c.INVC_TASK_ID, c.INVC_TASKTYPE, c.INVC_TASKREF_ID, c.INVC_COUNT,
       c.INVC_LOCATION_TYPE, c.INVC_LOCATION_ID, loc.LOCATION_CODE AS INVC_LOCATION, c.INVC_LPN_ID,
       lpn.LPN_CODE AS INVC_LPN_CODE, c.INVC_ITEM_ID, m.MAI_SKU AS INVC_ITEM_SKU,
       m.MAI_DESCRIPTION AS INVC_ITEM_DESCRIPTION, c.INVC_ITEM_LOT, c.INVC_ITEM_EXPIRY_DATE, c.INVC_ITEM_SERIAL,
       c.INVC_ITEM_QA_STATE_ID, qs.QST_NAME AS INVC_ITEM_QA_STATE_NAME, c.INVC_QTY, c.INVC_UOM_ID,
       uom.UOM_DESCRIPTION AS INVC_UOM_DESCRIPTION, c.INVC_USERTASK, c.INVC_CREATED_ON,
       c.INVC_ITEM_CREATED_DATE, c.INVC_LPI_ID, c.INVC_ITEM_WEIGHT
  FROM TIN_INVENTORY_COUNTS c
  JOIN TIN_LPNS lpn ON lpn.LPN_ID = c.INVC_LPN_ID
  JOIN TMT_ITEMS m ON m.MAI_ID = c.INVC_ITEM_ID
  JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = c.INVC_ITEM_QA_STATE_ID
  JOIN TIN_UOMS uom ON uom.UOM_ID = c.INVC_UOM_ID
  LEFT JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = c.INVC_LOCATION_TYPE AND loc.LOCATION_ID = c.INVC_LOCATION_ID
 WHERE c.INVC_DELETED = 'N';

CREATE VIEW VIN_INVENTORY_TASKS_RC_VO1 AS
SELECT r.ITRC_ID, r.ITRC_INVENTORY_ID, r.ITRC_TASK_ID, t.TSK_STATE, ts.TST_NAME, t.TSK_PRIORITY,
       FN_ELAPSED_TIME(t.TSK_ENABLED_DATE) AS ELAPSED_TIME, t.TSK_USER_ID, u.USR_NAME, r.ITRC_COUNT,
       r.ITRC_LOCATION_TYPE, r.ITRC_LOCATION_ID, loc.LOCATION_CODE AS ITRC_LOCATION, r.ITRC_LPN_ID,
       lpn.LPN_CODE AS ITRC_LPN_CODE, r.ITRC_ITEM_ID, m.MAI_SKU AS ITRC_ITEM_SKU,
       m.MAI_DESCRIPTION AS ITRC_ITEM_DESCRIPTION, r.ITRC_ITEM_LOT, r.ITRC_ITEM_CREATED_DATE,
       r.ITRC_ITEM_EXPIRY_DATE, r.ITRC_ITEM_SERIAL, r.ITRC_ITEM_QA_STATE_ID, qs.QST_NAME AS ITRC_ITEM_QA_STATE_NAME,
       r.ITRC_QTY, r.ITRC_UOM_ID, uom.UOM_DESCRIPTION AS ITRC_UOM_DESCRIPTION, r.ITRC_CREATED_ON,
       (SELECT CAST(string_agg(CAST(trim_scale(c.INVC_QTY) AS varchar), ' / ' ORDER BY c.INVC_COUNT, c.INVC_ID) AS varchar)
          FROM TIN_INVENTORY_COUNTS c
         WHERE c.INVC_INVENTORY_ID = r.ITRC_INVENTORY_ID AND c.INVC_LPN_ID = r.ITRC_LPN_ID
           AND c.INVC_ITEM_ID = r.ITRC_ITEM_ID AND c.INVC_TASKTYPE = 'I' AND c.INVC_DELETED = 'N') AS PREVIEW_COUNTS,
       m.MAI_UOM_INBOUND_ID AS UOM_INBOUND_ID,
       CASE WHEN m.MAI_UOM_INBOUND_ID = m.MAI_UOM_PACKING_ID THEN coalesce(m.MAI_PACKAGING, 1) ELSE 1 END AS UOM_INBOUND_EACH_VALUE,
       ui.UOM_DESCRIPTION AS UOM_INBOUND_DESCRIPTION,
       m.MAI_UOM_PACKING_ID AS UOM_PACKING_ID, m.MAI_PACKAGING AS UOM_PACKING_EACH_VALUE,
       up.UOM_DESCRIPTION AS UOM_PACKING_DESCRIPTION, r.ITRC_ITEM_WEIGHT
  FROM TIN_INVENTORY_TASKS_RC r
  JOIN TMT_TASKS t ON t.TSK_ID = r.ITRC_TASK_ID
  LEFT JOIN TMT_TASK_STATES ts ON ts.TST_CODE = t.TSK_STATE
  LEFT JOIN TSC_USERS u ON u.USR_ID = t.TSK_USER_ID
  JOIN TIN_LPNS lpn ON lpn.LPN_ID = r.ITRC_LPN_ID
  JOIN TMT_ITEMS m ON m.MAI_ID = r.ITRC_ITEM_ID
  JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = r.ITRC_ITEM_QA_STATE_ID
  JOIN TIN_UOMS uom ON uom.UOM_ID = r.ITRC_UOM_ID
  JOIN TIN_UOMS ui ON ui.UOM_ID = m.MAI_UOM_INBOUND_ID
  LEFT JOIN TIN_UOMS up ON up.UOM_ID = m.MAI_UOM_PACKING_ID
  LEFT JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = r.ITRC_LOCATION_TYPE AND loc.LOCATION_ID = r.ITRC_LOCATION_ID;

CREATE VIEW VIN_LPN_SETTINGS_VO1 AS
SELECT LST_ID, LST_DOCUMENT, LST_NOTES, LST_OWNER_ID, LST_DEPOT_ID, LST_STATE, LST_DATE, LST_CREATED_BY, LST_CREATED_ON
  FROM TIN_LPN_SETTINGS
 WHERE LST_DELETED = 'N';

CREATE VIEW VIN_INVT_SETTINGLINES_SIM_VO1 AS
SELECT s.INSL_ID, s.INSL_SETTINGSIM_ID, s.INSL_LOCATION, s.INSL_LPN_CODE, s.INSL_ITEM_SKU, s.INSL_ITEM_DESCRIPTION,
       s.INSL_ITEM_PRICE AS INVL_ITEM_PRICE, s.INSL_ITEM_LOT, s.INSL_ITEM_EXPIRY_DATE, s.INSL_ITEM_CREATED_DATE,
       s.INSL_ITEM_SERIAL, qs.QST_NAME AS INVL_ITEM_QA_STATE_NAME, s.INSL_QTY_BEFORE, s.INSL_QTY, s.INSL_QTY_AFTER,
       uom.UOM_DESCRIPTION AS INVL_UOM_DESCRIPTION, s.INSL_PRICE AS INVL_PRICE, s.INSL_TAXES AS INVL_TAXES,
       s.INSL_PRICETAX AS INVL_PRICETAX, s.INSL_ITEM_WEIGHT
  FROM TIN_INVT_SETTINGLINES_SIM s
  JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = s.INSL_ITEM_QA_STATE_ID
  JOIN TIN_UOMS uom ON uom.UOM_ID = s.INSL_UOM_ID;

CREATE VIEW VIN_CYCLE_COUNTING_VO1 AS
SELECT c.CYCT_ID, c.CYCT_NAME, c.CYCT_OWNER_ID, c.CYCT_DEPOT_ID, c.CYCT_CYCLE_TYPE_ID, ty.CCTT_NAME, c.CYCT_STATE,
       ts.TST_NAME,
       CAST((SELECT count(DISTINCT k.CYCT_TASK_ID) FROM TIN_CYCLE_COUNTING_TASKS k
              WHERE k.CYCT_CYCLE_COUNTING_ID = c.CYCT_ID) AS numeric) AS CYCT_TASKS,
       (SELECT CASE WHEN count(*) = 0 THEN 0
                    ELSE round(100.0 * count(*) FILTER (WHERE t.TSK_STATE = 'CO') / count(*), 2) END
          FROM TMT_TASKS t
         WHERE t.TSK_ID IN (SELECT k.CYCT_TASK_ID FROM TIN_CYCLE_COUNTING_TASKS k
                             WHERE k.CYCT_CYCLE_COUNTING_ID = c.CYCT_ID)) AS CYCT_PROGRESS,
       c.CYCT_CREATED_ON
  FROM TIN_CYCLE_COUNTINGS c
  JOIN TIN_CYCLE_COUNTING_TYPES ty ON ty.CCTT_ID = c.CYCT_CYCLE_TYPE_ID
  LEFT JOIN TMT_TASK_STATES ts ON ts.TST_CODE = c.CYCT_STATE
 WHERE c.CYCT_DELETED = 'N';

CREATE VIEW VIN_CYCLE_COUNTING_TYPES_VO1 AS
SELECT CCTT_ID, CCTT_NAME, CCTT_DESCRIPTION
  FROM TIN_CYCLE_COUNTING_TYPES
 WHERE CCTT_DELETED = 'N';

CREATE VIEW VIN_CYCLE_COUNTING_TASKS_VO1 AS
SELECT k.CYCT_ID, k.CYCT_CYCLE_COUNTING_ID, k.CYCT_TASK_ID, t.TSK_STATE, ts.TST_NAME, t.TSK_PRIORITY,
       FN_ELAPSED_TIME(t.TSK_ENABLED_DATE) AS ELAPSED_TIME, t.TSK_USER_ID, u.USR_NAME,
       k.CYCT_LPNITEM_ID, k.CYCT_LPN_ID, lpn.LPN_CODE AS CYCT_LPN_CODE, k.CYCT_LOCATION_TYPE, k.CYCT_LOCATION_ID,
       loc.LOCATION_CODE AS CYCT_LOCATION, k.CYCT_ITEM_ID, m.MAI_SKU AS CYCT_ITEM_SKU,
       m.MAI_DESCRIPTION AS CYCT_ITEM_DESCRIPTION, k.CYCT_ITEM_LOT, k.CYCT_ITEM_CREATED_DATE,
       k.CYCT_ITEM_EXPIRY_DATE, k.CYCT_ITEM_SERIAL, k.CYCT_ITEM_QA_STATE_ID, qs.QST_NAME AS CYCT_ITEM_QA_STATE_NAME,
       k.CYCT_QTY, k.CYCT_QTY_COUNT, k.CYCT_UOM_ID, uom.UOM_DESCRIPTION AS CYCT_UOM_DESCRIPTION, k.CYCT_CREATED_ON
  FROM TIN_CYCLE_COUNTING_TASKS k
  JOIN TMT_TASKS t ON t.TSK_ID = k.CYCT_TASK_ID
  LEFT JOIN TMT_TASK_STATES ts ON ts.TST_CODE = t.TSK_STATE
  LEFT JOIN TSC_USERS u ON u.USR_ID = t.TSK_USER_ID
  JOIN TIN_LPNS lpn ON lpn.LPN_ID = k.CYCT_LPN_ID
  JOIN TMT_ITEMS m ON m.MAI_ID = k.CYCT_ITEM_ID
  JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = k.CYCT_ITEM_QA_STATE_ID
  JOIN TIN_UOMS uom ON uom.UOM_ID = k.CYCT_UOM_ID
  LEFT JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = k.CYCT_LOCATION_TYPE AND loc.LOCATION_ID = k.CYCT_LOCATION_ID;

CREATE VIEW VIN_CYCLE_COUNTING_TASKS_VO2 AS
SELECT CYCT_ID, CYCT_CYCLE_COUNTING_ID, CYCT_TASK_ID, CYCT_LPN_CODE, CYCT_LOCATION, CYCT_ITEM_SKU,
       CYCT_ITEM_DESCRIPTION, CYCT_ITEM_LOT, CYCT_ITEM_CREATED_DATE, CYCT_ITEM_EXPIRY_DATE, CYCT_ITEM_SERIAL,
       CYCT_ITEM_QA_STATE_NAME, CYCT_QTY_COUNT, CYCT_UOM_DESCRIPTION
  FROM VIN_CYCLE_COUNTING_TASKS_VO1;

CREATE VIEW VIN_LPN_MATERIAL_TRANSACT_VO2 AS
SELECT tr.TRL_ID, tr.TRL_OWNER_ID, tr.TRL_DEPOT_ID, lpn.LPN_CODE, tr.TRL_DATE_TRACKING, m.MAI_SKU, m.MAI_DESCRIPTION,
       tr.TRL_LOT AS LPI_LOT, tr.TRL_SERIAL AS LPI_SERIAL, tr.TRL_QTY, uom.UOM_DESCRIPTION, tr.TRL_REASON,
       tr.TRL_DOCUMENT, CAST(tr.TRL_TASK_ID AS varchar) AS TRL_TASK,
       sl.LPN_CODE AS SRC_LPN_CODE, slc.LOCATION_CODE AS SRC_LOCATION,
       dl.LPN_CODE AS DST_LPN_CODE, dlc.LOCATION_CODE AS DST_LOCATION,
       rsn.RSN_NAME, tr.TRL_QUALITY_STATE_ID, qs.QST_NAME AS TRL_QUALITY_STATE_NAME, tr.TRL_NOTES,
       tr.TRL_CREATED_BY, tr.TRL_CREATED_ON
  FROM TIN_TRACKING_LPNS tr
  JOIN TIN_LPNS lpn ON lpn.LPN_ID = tr.TRL_LPN_ID
  JOIN TMT_ITEMS m ON m.MAI_ID = tr.TRL_ITEM_ID
  JOIN TIN_UOMS uom ON uom.UOM_ID = tr.TRL_UOM_ID
  JOIN TMT_REASONS rsn ON rsn.RSN_CODE = tr.TRL_REASON
  JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = tr.TRL_QUALITY_STATE_ID
  LEFT JOIN TIN_LPNS sl ON sl.LPN_ID = tr.TRL_SRC_LPN_ID
  LEFT JOIN TIN_LPNS dl ON dl.LPN_ID = tr.TRL_DST_LPN_ID
  LEFT JOIN VLY_LOCATIONS_VO1 slc ON slc.LOCATION_TYPE = tr.TRL_SRC_LOCATION_TYPE AND slc.LOCATION_ID = tr.TRL_SRC_LOCATION_ID
  LEFT JOIN VLY_LOCATIONS_VO1 dlc ON dlc.LOCATION_TYPE = tr.TRL_DST_LOCATION_TYPE AND dlc.LOCATION_ID = tr.TRL_DST_LOCATION_ID;

CREATE VIEW VIN_LPN_BOOKINGS_VO5 AS
SELECT b.LBK_ID, b.LBK_OWNER_ID, b.LBK_DEPOT_ID, m.MAI_SKU, m.MAI_DESCRIPTION, lpn.LPN_CODE,
       loc.LOCATION_CODE AS LPN_LOCATION, o.OBO_ORDER, o.OBO_ORDER2, o.OBO_PURCHASE_ORDER, o.OBO_INVOICE,
       o.OBO_TRACKING_NUMBER, o.OBO_CREATED_ON, b.LBK_QTY, uom.UOM_DESCRIPTION, lpi.LPI_LOT, lpi.LPI_EXPIRY_DATE,
       b.LBK_CREATED_ON, r.RUL_NAME, b.LBK_STATE
  FROM TIN_LPN_BOOKINGS b
  JOIN TIN_LPNITEMS lpi ON lpi.LPI_ID = b.LBK_LPNITEM_ID
  JOIN TIN_LPNS lpn ON lpn.LPN_ID = lpi.LPI_LPN_ID
  JOIN TMT_ITEMS m ON m.MAI_ID = lpi.LPI_ITEM_ID
  JOIN TIN_UOMS uom ON uom.UOM_ID = lpi.LPI_UOM_ID
  JOIN TOB_OUTBOUND_ORDERS o ON o.OBO_ID = b.LBK_ORDER_ID
  LEFT JOIN TOB_RULES r ON r.RUL_ID = b.LBK_RULE_ID
  LEFT JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = lpn.LPN_LOCATION_TYPE AND loc.LOCATION_ID = lpn.LPN_LOCATION_ID;

CREATE VIEW VMT_LOADER_LOG_VO1 AS
SELECT ILDRG_ID, ILDRG_PROCESS_ID, ILDRG_LINE, ILDRG_ERROR_MESSAGE, ILDRG_CREATED_BY, ILDRG_CREATED_ON
  FROM TMT_LOADER_LOG;

CREATE VIEW VIN_LPNITEMS_VO1 AS
SELECT lpi.LPI_ID, lpn.LPN_ID, m.MAI_ID, lpn.LPN_OWNER_ID, lpn.LPN_DEPOT_ID, lpn.LPN_CODE, lpn.LPN_STATE,
       uom.UOM_DESCRIPTION, lps.LPS_DESCRIPTION, lpt.LPT_CODE, lpt.LPT_DESCRIPTION,
       lpn.LPN_LOCATION_TYPE, lpn.LPN_LOCATION_ID, loc.LOCATION_CODE AS LPN_LOCATION,
       lpi.LPI_LOT, lpi.LPI_EXPIRY_DATE, lpi.LPI_CREATED_DATE, lpi.LPI_WEIGHT, lpi.LPI_UOM_ID, lpi.LPI_SERIAL,
       lst.LST_CODE, lst.LST_DESCRIPTION, lpi.LPI_QTY, lpi.LPI_QTY - lpi.LPI_QTY_BOOKING AS LPI_QTY_AVAILABLE,
       itt.ITT_DESCRIPTION, m.MAI_SKU, m.MAI_OWNER_ID, m.MAI_ITEMTYPE_ID, m.MAI_UOM_HANDLING_ID,
       m.MAI_UOM_PACKING_ID, up.UOM_DESCRIPTION AS UOM_SEC_DESCRIPTION, m.MAI_PRICE, m.MAI_PACKAGING,
       m.MAI_STATE, m.MAI_DESCRIPTION, m.MAI_WEIGHING, m.MAI_SERIAL_NUMBER, m.MAI_LOT, m.MAI_EXPIRY_DATE,
       m.MAI_CREATED_DATE, m.MAI_SLOTTING_CLASSIFICATION, m.MAI_SKU2, m.MAI_STOCK_MIN, m.MAI_STOCK_MAX,
       m.MAI_PICKING_MIN, m.MAI_PICKING_MAX, lpi.LPI_QTY_BOOKING
  FROM TIN_LPNITEMS lpi
  JOIN TIN_LPNS lpn ON lpn.LPN_ID = lpi.LPI_LPN_ID
  JOIN TMT_ITEMS m ON m.MAI_ID = lpi.LPI_ITEM_ID
  JOIN TIN_UOMS uom ON uom.UOM_ID = lpi.LPI_UOM_ID
  LEFT JOIN TIN_UOMS up ON up.UOM_ID = m.MAI_UOM_PACKING_ID
  LEFT JOIN TIN_LPN_STATES lps ON lps.LPS_CODE = lpn.LPN_STATE
  LEFT JOIN TIN_LPN_TYPES lpt ON lpt.LPT_ID = lpn.LPN_TYPE_ID
  LEFT JOIN TIN_LPNITEM_STATES lst ON lst.LST_CODE = lpi.LPI_STATE
  LEFT JOIN TMT_ITEM_TYPES itt ON itt.ITT_ID = m.MAI_ITEMTYPE_ID
  LEFT JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = lpn.LPN_LOCATION_TYPE AND loc.LOCATION_ID = lpn.LPN_LOCATION_ID
 WHERE lpi.LPI_DELETED = 'N' AND lpn.LPN_DELETED = 'N';

CREATE VIEW VLY_RACK_POSITIONS_VO1 AS
SELECT r.RCP_ID, r.RCP_LANE_ID, r.RCP_COLUMN, r.RCP_HEIGHT, r.RCP_DEPTH, r.RCP_TYPE, r.RCP_CODE, r.RCP_HEIGHT_CODE,
       r.RCP_POSITION_CODE, r.RCP_RACK_TYPE_ID, r.RCP_MULTIREFERENCE, r.RCP_OWNER_ID, r.RCP_ITEM_ID,
       r.RCP_WIDTH_SIZE, r.RCP_HEIGHT_SIZE, r.RCP_DEPTH_SIZE, r.RCP_STATE, r.RCP_INPUT_AREA_ID,
       r.RCP_SUPPLY_AREA_ID, r.RCP_PICKING_AREA_ID, r.RCP_DELETED, r.RCP_UOM_ID, r.RCP_DIMENSIONS,
       (SELECT count(*) FROM TIN_LPNS x
         WHERE x.LPN_LOCATION_TYPE = 'RCP' AND x.LPN_LOCATION_ID = r.RCP_ID AND x.LPN_DELETED = 'N') AS QUANTITY_LPNS,
       l.LAN_CODE, l.LAN_DESCRIPTION, l.LAN_SECTION_ID, l.LAN_TYPE, l.LAN_STATE, l.LAN_ORDER, l.LAN_DELETED,
       uom.UOM_CODE, s.SEC_CODE, s.SEC_DESCRIPTION, s.SEC_DEPOT_ID, s.SEC_TYPE, s.SEC_ORDER, s.SEC_STATE,
       s.SEC_DELETED, d.DPT_CODE, d.DPT_NAME, d.DPT_STATE, d.DPT_DELETED, uom.UOM_DESCRIPTION, uom.UOM_STATE,
       uom.UOM_DELETED, o.OWN_UID, o.OWN_NAME, o.OWN_STATE, o.OWN_DELETED, m.MAI_SKU, m.MAI_DESCRIPTION,
       m.MAI_STATE, m.MAI_DELETED, r.RCP_ALLOWED_LPNS, r.RCP_PIA
  FROM TLY_RACK_POSITIONS r
  JOIN TLY_LANES l ON l.LAN_ID = r.RCP_LANE_ID
  JOIN TLY_SECTIONS s ON s.SEC_ID = l.LAN_SECTION_ID
  JOIN TMT_DEPOTS d ON d.DPT_ID = s.SEC_DEPOT_ID
  LEFT JOIN TIN_UOMS uom ON uom.UOM_ID = r.RCP_UOM_ID
  LEFT JOIN TMT_OWNERS o ON o.OWN_ID = r.RCP_OWNER_ID
  LEFT JOIN TMT_ITEMS m ON m.MAI_ID = r.RCP_ITEM_ID;

CREATE VIEW VIN_INVENTORY_TASKS_VO2 AS
SELECT it.INVT_ID, it.INVT_INVENTORY_ID, it.INVT_TASK_ID, it.INVT_COUNT, t.TSK_DESCRIPTION, t.TSK_USER_ID AS USR_ID,
       u.USR_NAME, t.TSK_STATE AS TST_CODE, ts.TST_NAME, FN_ELAPSED_TIME(t.TSK_ENABLED_DATE) AS TSK_ELAPSED_TIME,
       t.TSK_PRIORITY,
       (SELECT count(*) FROM TIN_INVENTORY_TASKLINES tl WHERE tl.INTL_INVT_ID = it.INVT_ID) AS INVT_LINES,
       (SELECT CASE WHEN count(*) = 0 THEN 0
                    ELSE round(1.0 * count(*) FILTER (WHERE tl.INTL_STATE = 'CO') / count(*), 4) END
          FROM TIN_INVENTORY_TASKLINES tl WHERE tl.INTL_INVT_ID = it.INVT_ID) AS INVT_PROGRESS
  FROM TIN_INVENTORY_TASKS it
  JOIN TMT_TASKS t ON t.TSK_ID = it.INVT_TASK_ID
  LEFT JOIN TMT_TASK_STATES ts ON ts.TST_CODE = t.TSK_STATE
  LEFT JOIN TSC_USERS u ON u.USR_ID = t.TSK_USER_ID;

-- Open tasks: not complete (CO) and not canceled (CA).
CREATE VIEW VRP_CONNECTED_USERS_VO2 AS
SELECT g.LOG_ID, g.LOG_OWNER_ID, g.LOG_DEPOT_ID, g.LOG_DATE, g.LOG_LOG_TYPE, u.USR_ID, u.USR_NAME, u.USR_DESCRIPTION,
       CAST((SELECT count(*) FROM TMT_TASKS t
              WHERE t.TSK_USER_ID = u.USR_ID AND t.TSK_OWNER_ID = g.LOG_OWNER_ID AND t.TSK_DEPOT_ID = g.LOG_DEPOT_ID
                AND t.TSK_STATE NOT IN ('CO', 'CA') AND t.TSK_DELETED = 'N') AS numeric) AS QTY_TASKS
  FROM VSC_USER_LASTLOGS_VO1 g
  JOIN TSC_USERS u ON u.USR_ID = g.LOG_USER_ID
 WHERE g.LOG_LOG_TYPE <> 'O';

CREATE VIEW VRP_TMCONNECTED_USERS_VO1 AS
SELECT g.LOG_USER_ID AS USR_ID, g.LOG_OWNER_ID, g.LOG_DEPOT_ID
  FROM VSC_USER_LASTLOGS_VO1 g
 WHERE g.LOG_LOG_TYPE <> 'O';

CREATE VIEW VRP_TMCONNECTED_USERS_VO2 AS
SELECT g.LOG_ID, u.USR_ID, u.USR_NAME, g.LOG_OWNER_ID, g.LOG_DEPOT_ID, g.LOG_LOG_TYPE, ttt.TTT_NAME, ttt.TTT_CODE,
       ttt.TTT_ID,
       CAST((SELECT count(*) FROM TMT_TASKS t
              WHERE t.TSK_USER_ID = u.USR_ID AND t.TSK_TYPE_ID = ttt.TTT_ID AND t.TSK_OWNER_ID = g.LOG_OWNER_ID
                AND t.TSK_DEPOT_ID = g.LOG_DEPOT_ID AND t.TSK_STATE NOT IN ('CO', 'CA') AND t.TSK_DELETED = 'N') AS numeric) AS QTY_TASKS
  FROM VSC_USER_LASTLOGS_VO1 g
  JOIN TSC_USERS u ON u.USR_ID = g.LOG_USER_ID
  JOIN TSC_USERS_TASKTYPES ttu ON ttu.TTU_USER_ID = g.LOG_USER_ID AND ttu.TTU_OWNER_ID = g.LOG_OWNER_ID AND ttu.TTU_DEPOT_ID = g.LOG_DEPOT_ID
  JOIN TMT_TASK_TYPES ttt ON ttt.TTT_ID = ttu.TTU_TASKTYPE_ID
 WHERE g.LOG_LOG_TYPE <> 'O';

CREATE VIEW VRP_TMCONNECTED_USERS_VO3 AS
SELECT USR_ID, USR_NAME, LOG_OWNER_ID, LOG_DEPOT_ID, LOG_LOG_TYPE, QTY_TASKS AS TOTAL_QTY_TASKS
  FROM VRP_CONNECTED_USERS_VO2;

CREATE VIEW VSC_USERS_TASKS_VO1 AS
SELECT ttu.TTU_ID, u.USR_ID, u.USR_NAME, u.USR_DELETED, ttt.TTT_ID, ttu.TTU_OWNER_ID, ttu.TTU_DEPOT_ID, ttt.TTT_NAME,
       ttt.TTT_CODE,
       CAST((SELECT count(*) FROM TMT_TASKS t
              WHERE t.TSK_USER_ID = u.USR_ID AND t.TSK_TYPE_ID = ttt.TTT_ID AND t.TSK_OWNER_ID = ttu.TTU_OWNER_ID
                AND t.TSK_DEPOT_ID = ttu.TTU_DEPOT_ID AND t.TSK_STATE NOT IN ('CO', 'CA') AND t.TSK_DELETED = 'N') AS numeric) AS QTY_TASKS,
       CAST((SELECT count(*) FROM TMT_TASKS t
              WHERE t.TSK_USER_ID = u.USR_ID AND t.TSK_OWNER_ID = ttu.TTU_OWNER_ID AND t.TSK_DEPOT_ID = ttu.TTU_DEPOT_ID
                AND t.TSK_STATE NOT IN ('CO', 'CA') AND t.TSK_DELETED = 'N') AS numeric) AS TOTAL_QTY_TASKS
  FROM TSC_USERS_TASKTYPES ttu
  JOIN TSC_USERS u ON u.USR_ID = ttu.TTU_USER_ID
  JOIN TMT_TASK_TYPES ttt ON ttt.TTT_ID = ttu.TTU_TASKTYPE_ID;

CREATE VIEW VIN_LPNS_VO7 AS
SELECT lpn.LPN_ID, lpn.LPN_CODE, lpn.LPN_OWNER_ID, lpn.LPN_DEPOT_ID, lpn.LPN_STATE, lpt.LPT_CODE AS LPN_TYPE
  FROM TIN_LPNS lpn
  JOIN TIN_LPN_TYPES lpt ON lpt.LPT_ID = lpn.LPN_TYPE_ID
 WHERE lpn.LPN_DELETED = 'N';

CREATE VIEW VIB_INBOUND_TASKS_VO1 AS
SELECT ib.TIB_ID, t.TSK_ID, t.TSK_USER_ID, ib.TIB_PACKINGSLIP_ID, ib.TIB_ORDER_ID AS TPS_ORDER_ID, ttt.TTT_NAME,
       t.TSK_OWNER_ID, t.TSK_DEPOT_ID, u.USR_NAME, t.TSK_PRIORITY, t.TSK_ENABLED_DATE,
       FN_ELAPSED_TIME(t.TSK_ENABLED_DATE) AS ELAPSED_TIME, t.TSK_STATE, t.TSK_CREATED_BY, t.TSK_CREATED_ON,
       t.TSK_MODIFIED_BY, t.TSK_MODIFIED_ON, t.TSK_VERSION, t.TSK_DELETED
  FROM TIB_INBOUND_TASKS ib
  JOIN TMT_TASKS t ON t.TSK_ID = ib.TIB_TASK_ID
  LEFT JOIN TMT_TASK_TYPES ttt ON ttt.TTT_ID = t.TSK_TYPE_ID
  LEFT JOIN TSC_USERS u ON u.USR_ID = t.TSK_USER_ID;

-- Stock per LPN, item, lot and serial, split by quality-state type.
CREATE VIEW VIN_LPNITEMS_VO7 AS
SELECT lpn.LPN_OWNER_ID, lpn.LPN_DEPOT_ID, m.MAI_SKU, m.MAI_DESCRIPTION, lpn.LPN_CODE,
       coalesce(lpi.LPI_LOT, '') AS LPI_LOT, min(lpi.LPI_EXPIRY_DATE) AS LPI_EXPIRY_DATE,
       coalesce(lpi.LPI_SERIAL, '') AS LPI_SERIAL, min(lpi.LPI_CREATED_DATE) AS LPI_CREATED_DATE,
       sum(CASE WHEN qs.QST_QA_TYPE_CODE = 'U' THEN lpi.LPI_QTY ELSE 0 END) AS UNRESTRICTED_QTY,
       sum(CASE WHEN qs.QST_QA_TYPE_CODE = 'Q' THEN lpi.LPI_QTY ELSE 0 END) AS QUALITY_QTY,
       sum(CASE WHEN qs.QST_QA_TYPE_CODE = 'R' THEN lpi.LPI_QTY ELSE 0 END) AS RESTRICTED_QTY
  FROM TIN_LPNITEMS lpi
  JOIN TIN_LPNS lpn ON lpn.LPN_ID = lpi.LPI_LPN_ID
  JOIN TMT_ITEMS m ON m.MAI_ID = lpi.LPI_ITEM_ID
  JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = lpi.LPI_QA_STATE_ID
 WHERE lpi.LPI_DELETED = 'N' AND lpn.LPN_DELETED = 'N'
 GROUP BY lpn.LPN_OWNER_ID, lpn.LPN_DEPOT_ID, m.MAI_SKU, m.MAI_DESCRIPTION, lpn.LPN_CODE,
          coalesce(lpi.LPI_LOT, ''), coalesce(lpi.LPI_SERIAL, '');

CREATE VIEW VMT_INVENTORY_TYPES_VO1 AS
SELECT IVTP_ID, IVTP_CODE, IVTP_DESCRIPTION
  FROM TIN_INVENTORY_TYPES
 WHERE IVTP_DELETED = 'N';

-- INVT_PROGRESS: fraction of the inventory's task lines counted (0.5 = 50 %).
CREATE VIEW VIN_INVENTORIES_VO1 AS
SELECT i.INVT_ID, i.INVT_NAME, i.INVT_INVENTORYTYPE_ID, ty.IVTP_CODE, ty.IVTP_DESCRIPTION, i.INVT_OWNER_ID,
       i.INVT_DEPOT_ID, i.INVT_COUNTS, i.INVT_DATE_START, i.INVT_DATE_END, i.INVT_NOTES, i.INVT_STATE,
       i.INVT_SETTING_TYPE_ID, i.INVT_SETTING_ID,
       (SELECT CASE WHEN count(*) = 0 THEN 0
                    ELSE round(1.0 * count(*) FILTER (WHERE tl.INTL_STATE = 'CO') / count(*), 4) END
          FROM TIN_INVENTORY_TASKLINES tl WHERE tl.INTL_INVENTORY_ID = i.INVT_ID) AS INVT_PROGRESS
  FROM TIN_INVENTORIES i
  LEFT JOIN TIN_INVENTORY_TYPES ty ON ty.IVTP_ID = i.INVT_INVENTORYTYPE_ID
 WHERE i.INVT_DELETED = 'N';

CREATE VIEW VMT_QUALITY_STATES_VO1 AS
SELECT CAST(qs.QST_ID AS numeric) AS QST_ID, CAST(qs.QST_OWNER_ID AS numeric) AS QST_OWNER_ID, qs.QST_CODE,
       qs.QST_NAME, qs.QST_QA_TYPE_CODE, qs.QST_ENABLED, qt.QAT_NAME AS QA_STATE_TYPE_NAME
  FROM TMT_QUALITY_STATES qs
  JOIN TMT_QA_STATE_TYPES qt ON qt.QAT_CODE = qs.QST_QA_TYPE_CODE
 WHERE qs.QST_DELETED = 'N';

-- MAI_QTY*: the item's stock in the depots, in the units it is kept in.
CREATE VIEW VMT_ITEMS_VO1 AS
SELECT m.MAI_ID, m.MAI_OWNER_ID, m.MAI_SKU, m.MAI_SKU2, m.MAI_DESCRIPTION, m.MAI_ITEMTYPE_ID, itt.ITT_DESCRIPTION,
       m.MAI_BRAND_ID, b.BRD_NAME, m.MAI_CATEGORY_ID, c.ITC_NAME, m.MAI_STATE,
       CAST(CASE m.MAI_STATE WHEN 'A' THEN 'Activo' WHEN 'I' THEN 'Inactivo' ELSE m.MAI_STATE END AS varchar) AS MAI_STATE_DESCRIPTION,
       m.MAI_SLOTTING_CLASSIFICATION, m.MAI_PRICE, m.MAI_TAXES, m.MAI_UOM_HANDLING_ID, uh.UOM_DESCRIPTION AS UOM_NAME_HANDLING,
       m.MAI_UOM_PACKING_ID, up.UOM_DESCRIPTION AS UOM_NAME_PACKING, m.MAI_PACKAGING, m.MAI_UOM_INBOUND_ID,
       m.MAI_UOM_OUTBOUND_ID, m.MAI_WEIGHING, m.MAI_SERIAL_NUMBER, m.MAI_LOT, m.MAI_EXPIRY_DATE, m.MAI_CREATED_DATE,
       m.MAI_STOCK_MIN, m.MAI_STOCK_MAX, m.MAI_PICKING_MIN, m.MAI_PICKING_MAX, m.MAI_TOLERANCE,
       m.MAI_QA_STATE_DEFAULT, m.MAI_SHELF_LIFE, qs.QST_NAME, m.MAI_GTIN13 AS GTIN_13,
       st.QTY AS MAI_QTY, st.QTY_BOOKED AS MAI_QTY_BOOKED, st.QTY - st.QTY_BOOKED AS MAI_QTY_AVAILABLE,
       m.MAI_PROVIDER_ID, p.PRV_NAME
  FROM TMT_ITEMS m
  LEFT JOIN TMT_ITEM_TYPES itt ON itt.ITT_ID = m.MAI_ITEMTYPE_ID
  LEFT JOIN TMT_BRANDS b ON b.BRD_ID = m.MAI_BRAND_ID
  LEFT JOIN TMT_ITEM_CATEGORIES c ON c.ITC_ID = m.MAI_CATEGORY_ID
  LEFT JOIN TIN_UOMS uh ON uh.UOM_ID = m.MAI_UOM_HANDLING_ID
  LEFT JOIN TIN_UOMS up ON up.UOM_ID = m.MAI_UOM_PACKING_ID
  LEFT JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = m.MAI_QA_STATE_DEFAULT
  LEFT JOIN TMT_PROVIDERS p ON p.PRV_ID = m.MAI_PROVIDER_ID
  LEFT JOIN (SELECT lpi.LPI_ITEM_ID, sum(lpi.LPI_QTY) AS QTY, sum(lpi.LPI_QTY_BOOKING) AS QTY_BOOKED
               FROM TIN_LPNITEMS lpi
               JOIN TIN_LPNS lpn ON lpn.LPN_ID = lpi.LPI_LPN_ID
              WHERE lpi.LPI_DELETED = 'N' AND lpn.LPN_DELETED = 'N'
              GROUP BY lpi.LPI_ITEM_ID) st ON st.LPI_ITEM_ID = m.MAI_ID
 WHERE m.MAI_DELETED = 'N';

CREATE VIEW VIN_LPN_SETTINGSLINES_VO1 AS
SELECT LSL_ID, LSL_LPNSETTING_ID, LSL_LPNITEM_ID, LSL_LOCATION_TYPE, LSL_LOCATION_ID, LSL_LOCATION, LSL_LPN_ID,
       LSL_LPN_CODE, LSL_ITEM_ID, LSL_ITEM_SKU, LSL_ITEM_DESCRIPTION, LSL_ITEM_PRICE, LSL_PRICE,
       LSL_ITEM_QA_STATE_ID, LSL_ITEM_QA_STATE_NAME, LSL_ITEM_LOT, LSL_ITEM_EXPIRY_DATE, LSL_ITEM_CREATED_DATE,
       LSL_ITEM_SERIAL, LSL_ITEM_WEIGHT, LSL_QTY_BEFORE, LSL_QTY, LSL_QTY_AFTER, LSL_UOM_ID, LSL_UOM_DESCRIPTION,
       LSL_TAXES, LSL_PRICETAX, LSL_PACKAGING
  FROM TIN_LPN_SETTINGSLINES
 WHERE LSL_DELETED = 'N';

CREATE VIEW VMT_ITEM_CATEGORIES_VO1 AS
SELECT c.ITC_ID, c.ITC_OWNER_ID, c.ITC_DEPOT_ID, c.ITC_CODE, c.ITC_NAME, c.ITC_DESCRIPTION, c.ITC_ROOT_ID,
       r.ITC_NAME AS ITC_ROOT_NAME, c.ITC_CREATED_BY, c.ITC_CREATED_ON, c.ITC_RSNI, c.ITC_ITEM_LOT,
       c.ITC_ITEM_SERIAL, c.ITC_ITEM_CREATED_DATE, c.ITC_ITEM_EXPIRY_DATE, c.ITC_ITEM_WEIGHING,
       c.ITC_ITEM_OUTBOUND_SERIAL
  FROM TMT_ITEM_CATEGORIES c
  LEFT JOIN TMT_ITEM_CATEGORIES r ON r.ITC_ID = c.ITC_ROOT_ID
 WHERE c.ITC_DELETED = 'N';

CREATE VIEW VIN_INVENTORY_LPNITEMS_VO1 AS
SELECT l.INVL_ID, l.INVL_INVENTORY_ID, l.INVL_LPI_ID, l.INVL_LPN_ID, lpn.LPN_CODE AS INVL_LPN_CODE,
       l.INVL_LOCATION_TYPE, l.INVL_LOCATION_ID, loc.LOCATION_CODE AS INVL_LOCATION, l.INVL_ITEM_ID,
       m.MAI_SKU AS INVL_ITEM_SKU, m.MAI_DESCRIPTION AS INVL_ITEM_DESCRIPTION, l.INVL_ITEM_PRICE,
       l.INVL_ITEM_QA_STATE_ID, qs.QST_NAME AS INVL_ITEM_QA_STATE_NAME, l.INVL_ITEM_LOT, l.INVL_ITEM_CREATED_DATE,
       l.INVL_ITEM_EXPIRY_DATE, l.INVL_ITEM_SERIAL, l.INVL_ITEM_WEIGHT, l.INVL_QTY, l.INVL_QTY_BOOKED,
       l.INVL_UOM_ID, uom.UOM_DESCRIPTION AS INVL_UOM_DESCRIPTION, l.INVL_PRICE, l.INVL_TAXES, l.INVL_PRICETAX
  FROM TIN_INVENTORY_LPNITEMS l
  JOIN TIN_LPNS lpn ON lpn.LPN_ID = l.INVL_LPN_ID
  JOIN TMT_ITEMS m ON m.MAI_ID = l.INVL_ITEM_ID
  JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = l.INVL_ITEM_QA_STATE_ID
  JOIN TIN_UOMS uom ON uom.UOM_ID = l.INVL_UOM_ID
  LEFT JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = l.INVL_LOCATION_TYPE AND loc.LOCATION_ID = l.INVL_LOCATION_ID;

-- An inventory's result in figures: lines and units expected, lines and units of the last count.
CREATE VIEW VIN_INVENTORY_RESULTKPI_VO1 AS
SELECT i.INVT_ID, CAST('Lineas esperadas' AS varchar) AS KPI_SERIE,
       CAST((SELECT count(*) FROM TIN_INVENTORY_LPNITEMS l WHERE l.INVL_INVENTORY_ID = i.INVT_ID) AS numeric) AS KPI_VALUE
  FROM TIN_INVENTORIES i
UNION ALL
SELECT i.INVT_ID, CAST('Unidades esperadas' AS varchar),
       coalesce((SELECT sum(l.INVL_QTY) FROM TIN_INVENTORY_LPNITEMS l WHERE l.INVL_INVENTORY_ID = i.INVT_ID), 0)
  FROM TIN_INVENTORIES i
UNION ALL
SELECT i.INVT_ID, CAST('Lineas contadas' AS varchar),
       CAST((SELECT count(*) FROM TIN_INVENTORY_COUNTS c
              WHERE c.INVC_INVENTORY_ID = i.INVT_ID AND c.INVC_DELETED = 'N'
                AND c.INVC_COUNT = (SELECT max(c2.INVC_COUNT) FROM TIN_INVENTORY_COUNTS c2
                                     WHERE c2.INVC_INVENTORY_ID = i.INVT_ID AND c2.INVC_DELETED = 'N')) AS numeric)
  FROM TIN_INVENTORIES i
UNION ALL
SELECT i.INVT_ID, CAST('Unidades contadas' AS varchar),
       coalesce((SELECT sum(c.INVC_QTY) FROM TIN_INVENTORY_COUNTS c
                  WHERE c.INVC_INVENTORY_ID = i.INVT_ID AND c.INVC_DELETED = 'N'
                    AND c.INVC_COUNT = (SELECT max(c2.INVC_COUNT) FROM TIN_INVENTORY_COUNTS c2
                                         WHERE c2.INVC_INVENTORY_ID = i.INVT_ID AND c2.INVC_DELETED = 'N')), 0)
  FROM TIN_INVENTORIES i;

-- Task sheet: the task's count lines beside the quantity the inventory expected for that stock line.
CREATE VIEW VIN_INVENTORY_TASKLINES_VO4 AS
SELECT c.INVC_ID, c.INVC_TASK_ID, loc.LOCATION_CODE AS INVC_LOCATION, m.MAI_SKU AS INVC_ITEM_SKU,
       m.MAI_DESCRIPTION AS INVC_ITEM_DESCRIPTION, c.INVC_ITEM_LOT, c.INVC_ITEM_EXPIRY_DATE,
       qs.QST_NAME AS INVC_ITEM_QA_STATE_NAME,
       (SELECT sum(l.INVL_QTY) FROM TIN_INVENTORY_LPNITEMS l
         WHERE l.INVL_INVENTORY_ID = c.INVC_INVENTORY_ID AND l.INVL_LPI_ID = c.INVC_LPI_ID) AS INVL_QTY,
       c.INVC_QTY, uom.UOM_DESCRIPTION AS INVC_UOM_DESCRIPTION, lpn.LPN_CODE AS INVL_LPN_CODE
  FROM TIN_INVENTORY_COUNTS c
  JOIN TIN_LPNS lpn ON lpn.LPN_ID = c.INVC_LPN_ID
  JOIN TMT_ITEMS m ON m.MAI_ID = c.INVC_ITEM_ID
  JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = c.INVC_ITEM_QA_STATE_ID
  JOIN TIN_UOMS uom ON uom.UOM_ID = c.INVC_UOM_ID
  LEFT JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = c.INVC_LOCATION_TYPE AND loc.LOCATION_ID = c.INVC_LOCATION_ID
 WHERE c.INVC_DELETED = 'N';

-- Audit sheet: every stock line the inventory expected at the task's locations, beside what the
-- task counted for it so far.
CREATE VIEW VIN_INVENTORY_TASKLINES_VO5 AS
SELECT l.INVL_ID, tl.INTL_TASK_ID AS INVC_TASK_ID, loc.LOCATION_CODE AS INVC_LOCATION, m.MAI_SKU AS INVC_ITEM_SKU,
       m.MAI_DESCRIPTION AS INVC_ITEM_DESCRIPTION, l.INVL_ITEM_LOT AS INVC_ITEM_LOT,
       l.INVL_ITEM_EXPIRY_DATE AS INVC_ITEM_EXPIRY_DATE, qs.QST_NAME AS INVC_ITEM_QA_STATE_NAME, l.INVL_QTY,
       (SELECT sum(c.INVC_QTY) FROM TIN_INVENTORY_COUNTS c
         WHERE c.INVC_TASK_ID = tl.INTL_TASK_ID AND c.INVC_LPI_ID = l.INVL_LPI_ID AND c.INVC_DELETED = 'N') AS INVC_QTY,
       uom.UOM_DESCRIPTION AS INVC_UOM_DESCRIPTION, lpn.LPN_CODE AS INVL_LPN_CODE
  FROM TIN_INVENTORY_TASKLINES tl
  JOIN TIN_INVENTORY_LPNITEMS l ON l.INVL_INVENTORY_ID = tl.INTL_INVENTORY_ID
       AND l.INVL_LOCATION_TYPE = tl.INTL_LOCATION_TYPE AND l.INVL_LOCATION_ID = tl.INTL_LOCATION_ID
  JOIN TIN_LPNS lpn ON lpn.LPN_ID = l.INVL_LPN_ID
  JOIN TMT_ITEMS m ON m.MAI_ID = l.INVL_ITEM_ID
  JOIN TMT_QUALITY_STATES qs ON qs.QST_ID = l.INVL_ITEM_QA_STATE_ID
  JOIN TIN_UOMS uom ON uom.UOM_ID = l.INVL_UOM_ID
  LEFT JOIN VLY_LOCATIONS_VO1 loc ON loc.LOCATION_TYPE = l.INVL_LOCATION_TYPE AND loc.LOCATION_ID = l.INVL_LOCATION_ID;

-- The DataSet2 table adapter reads and writes owners as DALVODEX.TMT_OWNERS.
CREATE SCHEMA dalvodex;
CREATE VIEW dalvodex.TMT_OWNERS AS SELECT * FROM TMT_OWNERS;
