-- Schema and seed of the theatre data that the Resource Assignments screen reads and writes.
-- Loading it again puts the database back to the seed.
DROP TABLE IF EXISTS surgery_approval, theatre_resource_assignment, theatre_booking,
    surgery_request_resource, surgery_request, nurse, doctor CASCADE;

CREATE TABLE doctor (
    do_code    varchar(10) PRIMARY KEY,
    doc_name   varchar(100) NOT NULL,
    speciality varchar(100) NOT NULL
);

CREATE TABLE nurse (
    nr_slno integer PRIMARY KEY,
    nr_name varchar(100) NOT NULL
);

CREATE TABLE surgery_request (
    sr_slno      integer PRIMARY KEY,
    requested_on date NOT NULL
);

-- The surgeons (SR) and anaesthesiologists (AN) that a surgery request asks for.
CREATE TABLE surgery_request_resource (
    sr_slno           integer NOT NULL REFERENCES surgery_request,
    tbc_type          char(2) NOT NULL CHECK (tbc_type IN ('SR', 'AN')),
    do_code           varchar(10) NOT NULL REFERENCES doctor,
    priority          integer NOT NULL,
    resource_priority varchar(10) NOT NULL,
    PRIMARY KEY (sr_slno, tbc_type, do_code)
);

CREATE TABLE theatre_booking (
    tb_slno           integer PRIMARY KEY,
    sr_slno           integer REFERENCES surgery_request,
    surgery_date      date NOT NULL,
    surgery_completed boolean NOT NULL DEFAULT FALSE
);

-- A booking's doctors (do_code) and nurses (nr_slno): SR surgeon, AN anaesthesiologist, SN scrub nurse, CN circulatory nurse.
CREATE TABLE theatre_resource_assignment (
    tbc_slno          serial PRIMARY KEY,
    tb_slno           integer NOT NULL REFERENCES theatre_booking,
    tbc_type          char(2) NOT NULL,
    do_code           varchar(10) REFERENCES doctor,
    nr_slno           integer REFERENCES nurse,
    priority          integer NOT NULL,
    resource_priority varchar(10),
    user_code         varchar(20),
    ho_code           varchar(20),
    CHECK (tbc_type = 'SR' AND do_code IS NOT NULL AND nr_slno IS NULL
               AND resource_priority IN ('NONE', 'CHEIFSURG', 'ASTSURG01', 'ASTSURG02', 'ASTSURG03', 'GUSTSURG')
        OR tbc_type = 'AN' AND do_code IS NOT NULL AND nr_slno IS NULL
               AND resource_priority IN ('NONE', 'FIRSTANAS', 'SECONDANAS')
        OR tbc_type IN ('SN', 'CN') AND do_code IS NULL AND nr_slno IS NOT NULL)
);

-- Approval of a booking's surgery by its doctors, recorded by another part of the hospital system.
CREATE TABLE surgery_approval (
    tb_slno         integer NOT NULL REFERENCES theatre_booking,
    tbc_type        char(2) NOT NULL,
    do_code         varchar(10) NOT NULL REFERENCES doctor,
    approved_status char(1) NOT NULL,
    PRIMARY KEY (tb_slno, tbc_type, do_code)
);

INSERT INTO doctor VALUES
    ('D001', 'Arun Kumar', 'General Surgery'),
    ('D002', 'Meera Nair', 'Orthopaedics'),
    ('D003', 'John Mathew', 'Anaesthesiology'),
    ('D004', 'Priya Das', 'Anaesthesiology'),
    ('D005', 'Ravi Menon', 'Cardiothoracic Surgery'),
    ('D006', 'Sara Thomas', 'Anaesthesiology');

INSERT INTO nurse VALUES (1, 'Anna Joseph'), (2, 'Beena George'), (3, 'Celine Varghese'), (4, 'Divya Pillai');

INSERT INTO surgery_request VALUES (1, '2026-12-01'), (2, '2026-12-02'), (3, '2026-12-03'), (4, '2026-12-04'), (5, '2026-12-05');

INSERT INTO surgery_request_resource VALUES
    (1, 'SR', 'D001', 1, 'CHEIFSURG'), (1, 'SR', 'D002', 2, 'ASTSURG01'), (1, 'AN', 'D003', 1, 'FIRSTANAS'),
    (2, 'SR', 'D005', 1, 'CHEIFSURG'), (2, 'SR', 'D001', 2, 'ASTSURG01'), (2, 'AN', 'D004', 1, 'FIRSTANAS'),
    (3, 'SR', 'D001', 1, 'CHEIFSURG'), (3, 'AN', 'D006', 1, 'FIRSTANAS'),
    (4, 'SR', 'D002', 1, 'CHEIFSURG'), (4, 'AN', 'D006', 1, 'FIRSTANAS'),
    (5, 'SR', 'D005', 1, 'CHEIFSURG'), (5, 'AN', 'D006', 1, 'FIRSTANAS');

-- 101: saved assignments, D001 has approved. 102: only its surgery request. 103: surgery completed.
-- 104 and 105: the same day, sharing the anaesthesiologist D006.
INSERT INTO theatre_booking VALUES
    (101, 1, '2026-12-20', FALSE), (102, 2, '2026-12-21', FALSE), (103, 3, '2026-12-10', TRUE),
    (104, 4, '2026-12-22', FALSE), (105, 5, '2026-12-22', FALSE);

INSERT INTO theatre_resource_assignment (tb_slno, tbc_type, do_code, nr_slno, priority, resource_priority, user_code, ho_code) VALUES
    (101, 'SR', 'D001', NULL, 1, 'CHEIFSURG', 'U001', 'HO1'),
    (101, 'SR', 'D002', NULL, 2, 'ASTSURG01', 'U001', 'HO1'),
    (101, 'AN', 'D003', NULL, 1, 'FIRSTANAS', 'U001', 'HO1'),
    (101, 'SN', NULL, 1, 1, NULL, 'U001', 'HO1'),
    (101, 'CN', NULL, 2, 1, NULL, 'U001', 'HO1'),
    (103, 'SR', 'D001', NULL, 1, 'CHEIFSURG', 'U001', 'HO1'),
    (103, 'AN', 'D006', NULL, 1, 'FIRSTANAS', 'U001', 'HO1'),
    (104, 'SR', 'D002', NULL, 1, 'CHEIFSURG', 'U001', 'HO1'),
    (104, 'AN', 'D006', NULL, 1, 'FIRSTANAS', 'U001', 'HO1'),
    (105, 'SR', 'D005', NULL, 1, 'CHEIFSURG', 'U001', 'HO1'),
    (105, 'AN', 'D006', NULL, 1, 'FIRSTANAS', 'U001', 'HO1');

INSERT INTO surgery_approval VALUES (101, 'SR', 'D001', 'Y'), (101, 'AN', 'D003', 'N');
