-- The mandatory fields page's tables. Loading this file again does no harm.

-- Which fields of a module's screens are mandatory (MDC_REQ "Y" or "N"), and who last saved them.
CREATE TABLE IF NOT EXISTS MANDATORYFIELDS (
    MDC_ID serial NOT NULL,
    MDC_MODULE varchar(20) NOT NULL,
    MDC_SCREEN varchar(100) NOT NULL,
    MDC_FIELD varchar(100) NOT NULL,
    MDC_FIELDDESC varchar(200),
    MDC_REQ varchar(1) NOT NULL DEFAULT 'N',
    US_CODE varchar(20),
    PRIMARY KEY (MDC_MODULE, MDC_SCREEN, MDC_FIELD)
);

-- Every field of every module's screens, in their order (FM_ID); Generate copies from here.
CREATE TABLE IF NOT EXISTS FIELDMASTER (
    FM_ID serial NOT NULL,
    FM_MODULE varchar(20) NOT NULL,
    FM_SCREEN varchar(100) NOT NULL,
    FM_FIELD varchar(100) NOT NULL,
    FM_FIELDDESC varchar(200),
    PRIMARY KEY (FM_MODULE, FM_SCREEN, FM_FIELD)
);

INSERT INTO FIELDMASTER (FM_MODULE, FM_SCREEN, FM_FIELD, FM_FIELDDESC) VALUES
    ('OP', 'Registration', 'txtname', 'Patient name'),
    ('OP', 'Registration', 'txtdob', 'Date of birth'),
    ('OP', 'Registration', 'ddlgender', 'Gender'),
    ('OP', 'Registration', 'txtmobile', 'Mobile number'),
    ('OP', 'Visit', 'ddldoctor', 'Doctor'),
    ('OP', 'Visit', 'ddldepartment', 'Department'),
    ('OP', 'Visit', 'ddlvisittype', 'Visit type')
ON CONFLICT DO NOTHING;
