-- The tables that the infusion / transfusion page reads and writes, and a little sample data.
-- PostgreSQL stands in for the hospital's database server.

CREATE TABLE doctors (
    do_code varchar(10) PRIMARY KEY,
    doc_name varchar(100) NOT NULL
);

CREATE TABLE patients (
    pt_no varchar(20) PRIMARY KEY,
    pt_name varchar(100) NOT NULL,
    gender varchar(10) NOT NULL,
    dob date NOT NULL
);

CREATE TABLE rooms (
    rm_code varchar(10) PRIMARY KEY,
    rmc_desc varchar(50),
    room_type varchar(50),
    nursing_station varchar(50)
);

CREATE TABLE admissions (
    ip_no varchar(20) PRIMARY KEY,
    pt_no varchar(20) NOT NULL REFERENCES patients,
    do_code varchar(10) REFERENCES doctors,
    admit_date timestamp NOT NULL,
    rm_code varchar(10) REFERENCES rooms,
    bed_no varchar(10)
);

CREATE TABLE items (
    it_no varchar(10) PRIMARY KEY,
    it_name varchar(100) NOT NULL,
    it_doubleverify char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE users (
    us_code varchar(10) PRIMARY KEY,
    us_name varchar(50) NOT NULL UNIQUE,
    us_password varchar(50) NOT NULL
);

CREATE TABLE hospital_settings (
    nursesbackdateeditinhours integer NOT NULL
);

CREATE TABLE infusion_transfusion (
    itn_slno serial PRIMARY KEY,
    ip_no varchar(20) NOT NULL REFERENCES admissions,
    pt_no varchar(20) NOT NULL REFERENCES patients,
    itc_docode varchar(10) NOT NULL REFERENCES doctors,
    itd_starttime timestamp NOT NULL,
    itd_endtime timestamp NOT NULL,
    us_code varchar(10) NOT NULL REFERENCES users,
    itd_date timestamp NOT NULL DEFAULT now(),
    itn_cancel char(1) NOT NULL DEFAULT 'I',
    edt_date timestamp
);

CREATE TABLE infusion_transfusion_items (
    itn_slno integer NOT NULL REFERENCES infusion_transfusion,
    itn_order integer NOT NULL,
    it_no varchar(10) NOT NULL REFERENCES items,
    itn_qty numeric NOT NULL,
    itc_remarks varchar(1000),
    itn_cancel char(1) NOT NULL DEFAULT 'I',
    itc_doubleverified char(1) NOT NULL DEFAULT 'N',
    itc_doubleverifyuscode varchar(10) REFERENCES users,
    itd_doubleverifytime timestamp,
    edt_date timestamp,
    PRIMARY KEY (itn_slno, itn_order)
);

INSERT INTO doctors VALUES ('D001', 'Anil Kumar'), ('D002', 'Meera Nair');
INSERT INTO patients VALUES ('P0001', 'John Mathew', 'M', '1980-05-10');
INSERT INTO rooms VALUES ('R101', 'Room 101', 'Private', 'NS 1 - First Floor');
INSERT INTO admissions VALUES ('IP0001', 'P0001', 'D001', '2026-12-01 09:30:00', 'R101', 'B1');
INSERT INTO items VALUES
    ('IT001', 'Normal Saline 0.9% 500ml', 'N'),
    ('IT002', 'Dextrose 5% 500ml', 'N'),
    ('IT003', 'Ringer Lactate 500ml', 'N'),
    ('IT004', 'Packed Red Blood Cells 1 Unit', 'Y');
INSERT INTO users VALUES ('N001', 'nurse1', 'nurse1'), ('N002', 'nurse2', 'nurse2');
INSERT INTO hospital_settings VALUES (48);
