-- The CAS database of the Search Appointment page. Loading it again keeps what is there.

CREATE TABLE IF NOT EXISTS salutation (
    SaCode  VARCHAR(10) PRIMARY KEY,
    SaAlias VARCHAR(20) NOT NULL
);

CREATE TABLE IF NOT EXISTS patient (
    PtNo          VARCHAR(10) PRIMARY KEY,
    SaCode        VARCHAR(10) REFERENCES salutation (SaCode),
    PtFullName    VARCHAR(100) NOT NULL,
    PtGender      CHAR(1),
    PtDOB         DATE,
    PtMobile      VARCHAR(25),
    PtEmail       VARCHAR(70),
    PtNationality VARCHAR(20),
    PtType        VARCHAR(2) NOT NULL DEFAULT '', -- 'VI' a VIP, 'VV' a VVIP, '' neither
    PtAddress1    VARCHAR(100),
    PtAddress2    VARCHAR(100),
    PtAddress3    VARCHAR(100),
    PtAddress4    VARCHAR(100)
);

CREATE TABLE IF NOT EXISTS hospital_settings (
    HoCode          VARCHAR(10) PRIMARY KEY,
    HoName          VARCHAR(100) NOT NULL,
    AppointmentMode VARCHAR(10) NOT NULL -- 'TimeBased' or 'TokenBased'
);

CREATE TABLE IF NOT EXISTS doctor (
    DoCode VARCHAR(10) PRIMARY KEY,
    DoName VARCHAR(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS clinic (
    MhcCode VARCHAR(10) PRIMARY KEY,
    MhcDesc VARCHAR(100) NOT NULL
);

-- A booking of a registered patient carries its PtNo; one of a person not yet registered
-- only the name, mobile, e-mail and address given.
CREATE TABLE IF NOT EXISTS appointment_booking (
    ApBk_SlNo            INT AUTO_INCREMENT PRIMARY KEY,
    ApBk_AppHospitalCode VARCHAR(10) NOT NULL REFERENCES hospital_settings (HoCode),
    ApBk_PtNo            VARCHAR(10) REFERENCES patient (PtNo),
    ApBk_PtName          VARCHAR(100) NOT NULL,
    ApBk_PtMobile        VARCHAR(25),
    ApBk_PtEmail         VARCHAR(70),
    ApBk_PtAddress       VARCHAR(200),
    ApBk_DoCode          VARCHAR(10) REFERENCES doctor (DoCode),
    ApBk_MhcCode         VARCHAR(10) REFERENCES clinic (MhcCode),
    ApBk_DateTime        DATETIME NOT NULL,
    ApBk_Token           INT,
    ApBk_SerialNo        INT,
    ApBk_SessionCode     VARCHAR(10),
    ApBk_Status          VARCHAR(20),
    ApBk_Remarks         VARCHAR(200)
);

INSERT IGNORE INTO salutation (SaCode, SaAlias) VALUES
    ('MR', 'Mr.'), ('MRS', 'Mrs.'), ('MS', 'Ms.'), ('MST', 'Master'), ('BABY', 'Baby'), ('DR', 'Dr.');

INSERT IGNORE INTO hospital_settings (HoCode, HoName, AppointmentMode) VALUES
    ('H01', 'Main Hospital', 'TokenBased');
