-- Tables read by the Requisition Status page (MariaDB). Loaded by start.sh into the database
-- that web.config's InventoryDB connection string names.

CREATE TABLE IF NOT EXISTS clinic (
    mh_code     VARCHAR(10)  NOT NULL PRIMARY KEY,
    mhc_desc    VARCHAR(100) NOT NULL,
    hoc_name    VARCHAR(100) NOT NULL,
    hoc_address VARCHAR(200) NOT NULL DEFAULT '',
    hoc_phone   VARCHAR(30)  NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS outlet (
    ou_code  VARCHAR(10)  NOT NULL PRIMARY KEY,
    ouc_desc VARCHAR(100) NOT NULL,
    mh_code  VARCHAR(10)  NOT NULL REFERENCES clinic (mh_code)
);

-- The users allowed to work on an outlet.
CREATE TABLE IF NOT EXISTS outlet_user (
    ou_code   VARCHAR(10) NOT NULL REFERENCES outlet (ou_code),
    user_code VARCHAR(20) NOT NULL,
    PRIMARY KEY (ou_code, user_code)
);

-- Menu rights a user holds in a clinic, per module ('IT' inventory) and menu type ('S').
CREATE TABLE IF NOT EXISTS user_menu (
    mh_code        VARCHAR(10) NOT NULL REFERENCES clinic (mh_code),
    user_code      VARCHAR(20) NOT NULL,
    module         VARCHAR(10) NOT NULL,
    menu_type      VARCHAR(10) NOT NULL,
    cmenu_uniqueid VARCHAR(50) NOT NULL,
    PRIMARY KEY (mh_code, user_code, module, menu_type, cmenu_uniqueid)
);

CREATE TABLE IF NOT EXISTS item (
    it_code VARCHAR(20)  NOT NULL PRIMARY KEY,
    it_desc VARCHAR(200) NOT NULL
);

-- rq_type: 'S' to the store, 'P' to the pharmacy. rq_docno is zero-padded to 6 digits.
CREATE TABLE IF NOT EXISTS requisition (
    rq_id        INT         NOT NULL AUTO_INCREMENT PRIMARY KEY,
    rq_docno     CHAR(6)     NOT NULL,
    rq_date      DATE        NOT NULL,
    mh_code      VARCHAR(10) NOT NULL REFERENCES clinic (mh_code),
    ou_code      VARCHAR(10) NOT NULL REFERENCES outlet (ou_code),
    rq_to_mhcode VARCHAR(10) NOT NULL REFERENCES clinic (mh_code),
    rq_type      CHAR(1)     NOT NULL
);

-- Approvals: 'Y' approved, 'R' rejected, NULL not yet decided.
CREATE TABLE IF NOT EXISTS requisition_line (
    rql_id          INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    rq_id           INT           NOT NULL REFERENCES requisition (rq_id),
    it_code         VARCHAR(20)   NOT NULL REFERENCES item (it_code),
    reqqty          DECIMAL(12,2) NOT NULL,
    supqty          DECIMAL(12,2) NOT NULL DEFAULT 0,
    dept_approval   CHAR(1)       NULL,
    dept_apprdate   DATE          NULL,
    gen_approval    CHAR(1)       NULL,
    gen_apprdate    DATE          NULL,
    remarks         VARCHAR(200)  NOT NULL DEFAULT ''
);
