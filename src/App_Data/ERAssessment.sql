-- Schema and seed data of the ER assessment. Running it again resets the database.
SET client_min_messages TO WARNING;
DROP TABLE IF EXISTS ER_MEDICATION, ER_ASSESSMENT_DETL, ER_ASSESSMENT, PATIENT_ALLERGY, MEDICINE, GENERIC, ROUTE, OP_CONSULT, VISIT, DOCTOR, PATIENT, EMR_ITEM;

-- EDN_TYPE 80: CAD risk factors, 81: physical examination, 82: lab
CREATE TABLE EMR_ITEM (EDN_SLNO integer PRIMARY KEY, EDN_TYPE integer NOT NULL, EDC_DESC varchar(100) NOT NULL);
CREATE TABLE PATIENT (PT_NO varchar(20) PRIMARY KEY, PT_NAME varchar(100) NOT NULL);
CREATE TABLE DOCTOR (DO_CODE varchar(20) PRIMARY KEY, DO_NAME varchar(100) NOT NULL);
CREATE TABLE VISIT (VISIT_NO varchar(20) PRIMARY KEY, PT_NO varchar(20) NOT NULL REFERENCES PATIENT, DO_CODE varchar(20) NOT NULL REFERENCES DOCTOR, VISIT_DATE date NOT NULL);
CREATE TABLE OP_CONSULT (OPN_KEY integer PRIMARY KEY, VISIT_NO varchar(20) NOT NULL REFERENCES VISIT, PT_NO varchar(20) NOT NULL REFERENCES PATIENT,
    DO_CODE varchar(20) NOT NULL REFERENCES DOCTOR, OPC_COMPLAINTS varchar(500), OPC_CANCELLED char(1) NOT NULL DEFAULT 'N', OPC_CLOSED char(1) NOT NULL DEFAULT 'N');
CREATE TABLE GENERIC (GENERIC_CODE varchar(20) PRIMARY KEY, GENERIC_NAME varchar(100) NOT NULL);
CREATE TABLE MEDICINE (ITEM_CODE varchar(20) PRIMARY KEY, ITEM_NAME varchar(100) NOT NULL, GENERIC_CODE varchar(20) NOT NULL REFERENCES GENERIC);
CREATE TABLE ROUTE (ROUTE_CODE varchar(10) PRIMARY KEY, ROUTE_NAME varchar(50) NOT NULL);
CREATE TABLE PATIENT_ALLERGY (PT_NO varchar(20) REFERENCES PATIENT, GENERIC_CODE varchar(20) REFERENCES GENERIC, PRIMARY KEY (PT_NO, GENERIC_CODE));
CREATE TABLE ER_ASSESSMENT (OPN_KEY integer PRIMARY KEY REFERENCES OP_CONSULT, PT_NO varchar(20) NOT NULL, DO_CODE varchar(20) NOT NULL,
    ERC_OTHCADRISK varchar(500), ERC_ECG char(1), ERC_ECGINTERPRETATION varchar(500), ERC_XRAY char(1), ERC_XRAYINTERPRETATION varchar(500),
    ERC_LABOTHER varchar(500), ERC_EXAMTIME numeric(4,2));
CREATE TABLE ER_ASSESSMENT_DETL (OPN_KEY integer REFERENCES ER_ASSESSMENT, EDN_SLNO integer REFERENCES EMR_ITEM, EDN_TYPE integer NOT NULL,
    EDC_DESC varchar(100), ERC_NORMAL boolean NOT NULL, ERC_REMARKS varchar(500), PRIMARY KEY (OPN_KEY, EDN_SLNO));
CREATE TABLE ER_MEDICATION (OPN_KEY integer REFERENCES OP_CONSULT, ITEM_SLNO integer, PT_NO varchar(20), VISIT_NO varchar(20),
    GENERIC_CODE varchar(20) NOT NULL REFERENCES GENERIC, ITEM_CODE varchar(20) NOT NULL REFERENCES MEDICINE, DOSAGE numeric(4,2) NOT NULL,
    ROUTE_CODE varchar(10) NOT NULL REFERENCES ROUTE, REMARKS varchar(50), US_CODE varchar(20), ORDER_BY varchar(20), GIVEN_DATE date,
    GIVEN_BY varchar(20), BILLED smallint NOT NULL DEFAULT 0, PRIMARY KEY (OPN_KEY, ITEM_SLNO));

INSERT INTO EMR_ITEM VALUES
    (1, 80, 'Smoking'), (2, 80, 'Diabetes mellitus'), (3, 80, 'Hypertension'), (4, 80, 'Dyslipidaemia'), (5, 80, 'Family history of CAD'), (6, 80, 'Obesity'),
    (11, 81, 'General condition'), (12, 81, 'Pulse'), (13, 81, 'Blood pressure'), (14, 81, 'Cardiovascular system'), (15, 81, 'Respiratory system'),
    (16, 81, 'Abdomen'), (17, 81, 'Central nervous system'),
    (21, 82, 'CBC'), (22, 82, 'Troponin I'), (23, 82, 'CK-MB'), (24, 82, 'Serum electrolytes'), (25, 82, 'Blood sugar'), (26, 82, 'Renal function test');
INSERT INTO PATIENT VALUES ('P0001', 'Test Patient');
INSERT INTO DOCTOR VALUES ('D001', 'ER Physician'), ('D002', 'Cardiologist');
-- V0001 has a consultation, V0002 none yet, V0003 a closed one
INSERT INTO VISIT VALUES ('V0001', 'P0001', 'D001', current_date), ('V0002', 'P0001', 'D001', current_date), ('V0003', 'P0001', 'D001', current_date - 30);
INSERT INTO OP_CONSULT (OPN_KEY, VISIT_NO, PT_NO, DO_CODE, OPC_COMPLAINTS, OPC_CLOSED) VALUES
    (1, 'V0001', 'P0001', 'D001', 'Chest pain', 'N'), (3, 'V0003', 'P0001', 'D001', 'Fever', 'Y');
INSERT INTO GENERIC VALUES ('G001', 'Paracetamol'), ('G002', 'Aspirin'), ('G003', 'Clopidogrel'), ('G004', 'Ondansetron'), ('G005', 'Pantoprazole');
INSERT INTO MEDICINE VALUES ('M001', 'Paracetamol 500 mg tablet', 'G001'), ('M002', 'Paracetamol 1 g infusion', 'G001'), ('M003', 'Aspirin 325 mg tablet', 'G002'),
    ('M004', 'Clopidogrel 75 mg tablet', 'G003'), ('M005', 'Ondansetron 4 mg injection', 'G004'), ('M006', 'Pantoprazole 40 mg injection', 'G005');
INSERT INTO ROUTE VALUES ('PO', 'Oral'), ('IV', 'Intravenous'), ('IM', 'Intramuscular'), ('SC', 'Subcutaneous'), ('SL', 'Sublingual');
INSERT INTO PATIENT_ALLERGY VALUES ('P0001', 'G002');
INSERT INTO ER_MEDICATION (OPN_KEY, ITEM_SLNO, PT_NO, VISIT_NO, GENERIC_CODE, ITEM_CODE, DOSAGE, ROUTE_CODE, REMARKS, US_CODE, ORDER_BY, GIVEN_DATE, GIVEN_BY) VALUES
    (3, 1, 'P0001', 'V0003', 'G001', 'M002', 1, 'IV', 'Stat', 'D001', 'D001', current_date - 30, 'N01');
