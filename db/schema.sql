-- The appointment view's tables, in their plainest working form.
CREATE TABLE hospital (
    hospital_code text PRIMARY KEY,
    hospital_name text NOT NULL,
    address1 text NOT NULL DEFAULT '',
    address2 text NOT NULL DEFAULT '',
    address3 text NOT NULL DEFAULT '',
    address4 text NOT NULL DEFAULT '',
    central_hospital boolean NOT NULL DEFAULT false,
    appointment_mode text NOT NULL DEFAULT 'TimeBased' CHECK (appointment_mode IN ('TimeBased', 'TokenBased'))
);

-- The clinics (MH_Code); the hospital's own code is one of them.
CREATE TABLE multi_hospital (
    mh_code text PRIMARY KEY,
    name text NOT NULL,
    address1 text,
    address2 text,
    address3 text,
    address4 text,
    active text NOT NULL DEFAULT 'Y'
);

CREATE TABLE department (
    dp_code text PRIMARY KEY,
    dpc_desc text NOT NULL
);

CREATE TABLE speciality (
    spcode text PRIMARY KEY,
    spname text NOT NULL,
    active text NOT NULL DEFAULT 'Y'
);

CREATE TABLE doctor (
    do_code text PRIMARY KEY,
    doc_name text NOT NULL,
    dp_code text REFERENCES department,
    spcode text REFERENCES speciality,
    active text NOT NULL DEFAULT 'Y',
    doc_notinappoiment text NOT NULL DEFAULT 'N'
);

CREATE TABLE doctor_clinic (
    do_code text REFERENCES doctor,
    mh_code text REFERENCES multi_hospital,
    PRIMARY KEY (do_code, mh_code)
);

CREATE TABLE users (
    us_code text PRIMARY KEY,
    us_name text NOT NULL UNIQUE,
    us_password text NOT NULL,
    designation text NOT NULL DEFAULT '',
    grp_code text NOT NULL
);

-- menu_type: R report, E entry; menu_kind: MM main menu, PM permission.
CREATE TABLE menu (
    menu_id integer PRIMARY KEY,
    menu_group_id integer NOT NULL,
    menu_group text NOT NULL,
    menu_name text NOT NULL,
    menu_url text,
    report_code integer NOT NULL DEFAULT 0,
    module text NOT NULL,
    cmenu_uniqueid text NOT NULL,
    menu_type text NOT NULL,
    menu_kind text NOT NULL
);

-- The menus that a user group may use at a clinic.
CREATE TABLE group_menu (
    grp_code text,
    mh_code text REFERENCES multi_hospital,
    menu_id integer REFERENCES menu,
    PRIMARY KEY (grp_code, mh_code, menu_id)
);

CREATE TABLE user_rights (
    us_code text REFERENCES users,
    module text,
    screen_name text,
    mh_code text REFERENCES multi_hospital,
    can_add boolean NOT NULL DEFAULT false,
    can_edit boolean NOT NULL DEFAULT false,
    can_delete boolean NOT NULL DEFAULT false,
    PRIMARY KEY (us_code, module, screen_name, mh_code)
);

CREATE TABLE op_counter (
    counter_code text PRIMARY KEY,
    mh_code text NOT NULL REFERENCES multi_hospital,
    is_default boolean NOT NULL DEFAULT false
);

CREATE TABLE discount_authority (
    da_code text PRIMARY KEY,
    dac_desc text NOT NULL
);

CREATE TABLE user_discount_authority (
    us_code text REFERENCES users,
    da_code text REFERENCES discount_authority,
    PRIMARY KEY (us_code, da_code)
);

-- A visit (vsc_slno) has a row for each doctor seen (vsc_slnouniq); its receipt is rpc_slno.
CREATE TABLE visit (
    vsc_slnouniq text PRIMARY KEY,
    vsc_slno text NOT NULL,
    vs_no text NOT NULL,
    pt_no text NOT NULL,
    do_code text NOT NULL REFERENCES doctor,
    mh_code text NOT NULL REFERENCES multi_hospital,
    rpc_slno text,
    vsc_fees text NOT NULL DEFAULT 'N',
    token integer,
    cross_consultation text NOT NULL DEFAULT 'N',
    trans_do_code text REFERENCES doctor,
    cancelled text NOT NULL DEFAULT 'N',
    cancel_remark text,
    cancel_user text
);

-- The rows (rpc_code) of a visit's receipt (rpc_slno).
CREATE TABLE op_receipt (
    rpc_code text PRIMARY KEY,
    rpc_slno text NOT NULL,
    vsc_slno text NOT NULL,
    pt_no text NOT NULL,
    rpd_date date NOT NULL,
    do_code text NOT NULL REFERENCES doctor,
    net_amount numeric(12, 2) NOT NULL DEFAULT 0,
    cancelled text NOT NULL DEFAULT 'N',
    can_remark text,
    user_remark text,
    rpc_ent text
);

CREATE TABLE op_bill (
    bill_no text PRIMARY KEY,
    vsc_slnouniq text NOT NULL REFERENCES visit,
    do_code text NOT NULL REFERENCES doctor,
    collected text NOT NULL DEFAULT 'N'
);

CREATE TABLE op_day_close (
    us_code text NOT NULL REFERENCES users,
    from_date date NOT NULL,
    to_date date NOT NULL
);

CREATE TABLE appointment (
    bk_slno bigint PRIMARY KEY,
    mh_code text NOT NULL REFERENCES multi_hospital,
    do_code text NOT NULL REFERENCES doctor,
    pt_no text NOT NULL,
    app_date date NOT NULL,
    session_code text NOT NULL,
    token integer NOT NULL,
    vsc_slnouniq text REFERENCES visit
);

CREATE TABLE token_block (
    mh_code text REFERENCES multi_hospital,
    do_code text REFERENCES doctor,
    app_date date,
    session_code text,
    token integer,
    PRIMARY KEY (mh_code, do_code, app_date, session_code, token)
);

CREATE TABLE applog (
    apc_slno serial PRIMARY KEY,
    apc_docno text,
    apd_docdate date,
    apc_before text,
    apc_action text,
    apc_after text,
    pt_no text,
    us_code text,
    apc_reason text,
    created_us_code text,
    apc_mhcode text,
    apc_machine text,
    apc_osuser text,
    apc_modulefrom text,
    da_code text,
    created_at timestamp NOT NULL DEFAULT now()
);
