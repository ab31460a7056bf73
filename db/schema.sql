-- Tables behind the Store Reorder Updation page.
CREATE TABLE med_category (
    medcatcode varchar(10) PRIMARY KEY,
    medcatdesc varchar(100) NOT NULL
);

CREATE TABLE item (
    it_code varchar(20) PRIMARY KEY,
    itc_desc varchar(200) NOT NULL,
    medcatcode varchar(10) NOT NULL REFERENCES med_category,
    itn_pack integer NOT NULL DEFAULT 1,
    itn_strip integer NOT NULL DEFAULT 1
);

CREATE TABLE rack (
    rk_code varchar(10) PRIMARY KEY,
    rkc_desc varchar(100) NOT NULL
);

-- What the store issued to each counter.
CREATE TABLE store_issue (
    si_id serial PRIMARY KEY,
    si_counter varchar(10) NOT NULL,
    it_code varchar(20) NOT NULL REFERENCES item,
    si_date date NOT NULL,
    si_qty numeric(12, 2) NOT NULL
);

-- A counter's saved day parameters for working out reorder levels.
CREATE TABLE store_reorder_params (
    psn_counter varchar(10) PRIMARY KEY,
    psn_min_days integer NOT NULL,
    psn_max_days integer NOT NULL,
    psn_remin_days integer NOT NULL,
    psn_remed_days integer NOT NULL,
    psn_remax_days integer NOT NULL
);

-- The stock and reorder levels and the rack of each item at a counter.
CREATE TABLE store_reorder_level (
    srl_counter varchar(10) NOT NULL,
    it_code varchar(20) NOT NULL REFERENCES item,
    srl_min_qty integer NOT NULL DEFAULT 0,
    srl_max_qty integer NOT NULL DEFAULT 0,
    srl_min_reqty integer NOT NULL DEFAULT 0,
    srl_med_reqty integer NOT NULL DEFAULT 0,
    srl_max_reqty integer NOT NULL DEFAULT 0,
    rk_code varchar(10) REFERENCES rack,
    PRIMARY KEY (srl_counter, it_code)
);
