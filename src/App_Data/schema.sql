-- The refund search page's tables (PostgreSQL).
CREATE TABLE HOSPITAL (
    MH_CODE     varchar(10) PRIMARY KEY,
    MHN_DECIMAL integer NOT NULL
);

CREATE TABLE Patient (
    PT_NO      varchar(10) PRIMARY KEY,
    SAC_ALIAS  varchar(10),
    PTC_PTNAME varchar(100) NOT NULL
);

CREATE TABLE OPADVANCE (
    AR_NO      varchar(6),
    MH_CODE    varchar(10),
    PT_NO      varchar(10) NOT NULL REFERENCES Patient,
    ARN_AMOUNT numeric NOT NULL,
    PRIMARY KEY (MH_CODE, AR_NO)
);

CREATE TABLE REFUNDOPADVANCE (
    RFC_SLNO   varchar(20) PRIMARY KEY,
    MH_CODE    varchar(10) NOT NULL,
    RF_NO      varchar(6) NOT NULL,
    RFD_DATE   date NOT NULL,
    AR_NO      varchar(6) NOT NULL,
    RFN_AMT    numeric NOT NULL,
    RFC_CANCEL char(1),
    FOREIGN KEY (MH_CODE, AR_NO) REFERENCES OPADVANCE
);

-- The hospital's settings: its code and the number of decimals of its amounts.
INSERT INTO HOSPITAL VALUES ('01', 2);
