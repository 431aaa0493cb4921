-- The tables that the page reads and writes (PostgreSQL).
CREATE TABLE doctor (
    do_code  varchar(10)  PRIMARY KEY,
    doc_name varchar(100) NOT NULL
);

CREATE TABLE patient (
    pt_no    varchar(20)  PRIMARY KEY,
    pt_name  varchar(100) NOT NULL,
    ptc_desc varchar(50)  NOT NULL  -- the patient's category
);

-- One row each time a patient's chart goes out to a doctor.
CREATE TABLE chart_out (
    pt_no              varchar(20) NOT NULL REFERENCES patient,
    vsc_slno           varchar(20) NOT NULL,  -- the visit's serial number
    do_code            varchar(10) NOT NULL REFERENCES doctor,
    chc_type           varchar(10) NOT NULL,  -- the chart's type
    chd_out            timestamp   NOT NULL,  -- when the chart went out
    chd_session        varchar(20) NOT NULL,
    chd_ptreportedtime timestamp,             -- when the patient reported
    chd_ptconsulttime  timestamp              -- when the patient was consulted
);
