-- PELDEVO DOCTOR: the DOCTORSTORAGE database (Data\Storage.mdf), schema and first rows.
-- Plain SQLite script, run by the build with the sqlite3 tool: sqlite3 Storage.mdf < Storage.sql
-- The shape is the end of splash.vb's Updater chain (VERSION 18.12); columns are the ones the code's
-- statements name, in the order of its INSERT INTO T VALUES(...) statements; types are SQL Server
-- type names (the Updater's own where it gives one). Text columns compare without regard to case.
-- Dates are stored as 'yyyy-MM-dd HH:mm:ss'. VARCHAR(MAX) is quoted because SQLite's type syntax
-- takes numbers only; the column Limit is quoted because LIMIT is an SQLite keyword. The ON DELETE
-- CASCADE keys act when the connection has PRAGMA foreign_keys=ON (the code deletes a checkup or a
-- patient and expects everything that belongs to it to go too).

-- ---------------------------------------------------------------- start, licence, users
CREATE TABLE VERSION(
    VersionCount VARCHAR(10) COLLATE NOCASE);

-- reg.vb: INSERT INTO MASTER VALUES(@RegDate,@CDKey,@RKey,0). No statement names the fourth column.
CREATE TABLE MASTER(
    RegDate DATETIME,
    CDKey VARCHAR(30) COLLATE NOCASE,
    RKey VARCHAR(50) COLLATE NOCASE,
    Status SMALLINT);

CREATE TABLE DEMO(
    DemoCount SMALLINT);

-- front.vb, MDIMain.vb Permissions (flags are read with Integer.Parse, so they stay numbers).
CREATE TABLE USERMASTER(
    UserName VARCHAR(20) COLLATE NOCASE PRIMARY KEY,
    Type VARCHAR(15) COLLATE NOCASE,
    Password VARCHAR(20) COLLATE NOCASE,
    Clue VARCHAR(50) COLLATE NOCASE,
    Editing SMALLINT,
    Appointment SMALLINT,
    Checkup SMALLINT,
    Reports SMALLINT,
    Msg SMALLINT,
    RegNo VARCHAR(12) COLLATE NOCASE,
    Trans SMALLINT);

-- ---------------------------------------------------------------- settings
CREATE TABLE FORMAT(
    Currency VARCHAR(5) COLLATE NOCASE,
    PrescType VARCHAR(15) COLLATE NOCASE,
    DoctorType VARCHAR(20) COLLATE NOCASE,
    Place VARCHAR(20) COLLATE NOCASE,
    -- read by PROFIT's Expense screen (linked into DOCTOR)
    SalesPOS VARCHAR(30) COLLATE NOCASE,
    QtyDecimal SMALLINT,
    InputVATMethod VARCHAR(10) COLLATE NOCASE,
    URDOption BIT,
    TypeAndSearch BIT,
    AutoAmount BIT,
    PaymentMode VARCHAR(5) COLLATE NOCASE,
    DisplayPRateColumn VARCHAR(5) COLLATE NOCASE,
    AutoRoundOff BIT,
    VATBifur BIT);

CREATE TABLE FORMATPRINT(
    H1 VARCHAR(100) COLLATE NOCASE,
    H2 VARCHAR(100) COLLATE NOCASE,
    H3 VARCHAR(100) COLLATE NOCASE,
    H4 VARCHAR(100) COLLATE NOCASE,
    H5 VARCHAR(150) COLLATE NOCASE,
    BillSize VARCHAR(10) COLLATE NOCASE,
    Footer TEXT COLLATE NOCASE,
    Company VARCHAR(5) COLLATE NOCASE,
    PrintPreview VARCHAR(5) COLLATE NOCASE,
    ReportSize VARCHAR(10) COLLATE NOCASE,
    HeaderInvoice SMALLINT,
    HeaderCheckup SMALLINT,
    HeaderReport SMALLINT,
    MrgTop VARCHAR(10) COLLATE NOCASE,
    MrgBtm VARCHAR(10) COLLATE NOCASE,
    MrgLeft VARCHAR(10) COLLATE NOCASE,
    MrgRight VARCHAR(10) COLLATE NOCASE,
    -- read by Purchase.SavingAndPrinting.vb (purchase print)
    PurchaseSize VARCHAR(10) COLLATE NOCASE,
    -- read by PROFIT's Expense screen (linked into DOCTOR)
    Attributes VARCHAR(20) COLLATE NOCASE,
    EstFooter TEXT COLLATE NOCASE,
    Signature VARCHAR(20) COLLATE NOCASE);

CREATE TABLE FORMATCHECKUP(
    Obs1 VARCHAR(15) COLLATE NOCASE,
    Obs2 VARCHAR(15) COLLATE NOCASE,
    Dia1 VARCHAR(15) COLLATE NOCASE,
    Dia2 VARCHAR(15) COLLATE NOCASE,
    TrtData1 VARCHAR(15) COLLATE NOCASE,
    TrtData2 VARCHAR(15) COLLATE NOCASE,
    TrtData3 VARCHAR(15) COLLATE NOCASE,
    TrtData4 VARCHAR(15) COLLATE NOCASE,
    DefaultAllergy VARCHAR(30) COLLATE NOCASE);

CREATE TABLE FORMATSERVER(
    ServerName VARCHAR(20) COLLATE NOCASE,
    DataLocation "VARCHAR(MAX)" COLLATE NOCASE,
    AutoBackupLocation "VARCHAR(MAX)" COLLATE NOCASE);

CREATE TABLE FORMATSMS(
    DocName VARCHAR(15) COLLATE NOCASE,
    DocMail VARCHAR(35) COLLATE NOCASE,
    DocPh VARCHAR(12) COLLATE NOCASE,
    -- read and saved by PROFIT's SMSMySMS screen (linked into DOCTOR)
    CompName VARCHAR(20) COLLATE NOCASE,
    TransSMS SMALLINT,
    OwnerNumber VARCHAR(10) COLLATE NOCASE,
    SendOwner SMALLINT,
    Signature VARCHAR(40) COLLATE NOCASE);

CREATE TABLE SMSMASTER(
    RegTime DATETIME,
    PDKey VARCHAR(15) COLLATE NOCASE,
    PCDKey VARCHAR(20) COLLATE NOCASE);

CREATE TABLE TEMPSMS(
    Name VARCHAR(30) COLLATE NOCASE NOT NULL PRIMARY KEY,
    Type VARCHAR(5) COLLATE NOCASE,
    Content VARCHAR(150) COLLATE NOCASE,
    Pss VARCHAR(20) COLLATE NOCASE);

CREATE TABLE CONTACTLIST(
    Name VARCHAR(30) COLLATE NOCASE,
    ContactNumber VARCHAR(13) COLLATE NOCASE,
    ConGroup VARCHAR(20) COLLATE NOCASE,
    PRIMARY KEY(Name, ContactNumber, ConGroup));

-- ---------------------------------------------------------------- patients and appointments
CREATE TABLE PATIENT(
    PatientID VARCHAR(10) COLLATE NOCASE PRIMARY KEY,
    Name VARCHAR(30) COLLATE NOCASE,
    Sex VARCHAR(7) COLLATE NOCASE,
    ContactNumber VARCHAR(35) COLLATE NOCASE,
    Address VARCHAR(50) COLLATE NOCASE,
    PGroup VARCHAR(30) COLLATE NOCASE,
    PrimaryContact VARCHAR(10) COLLATE NOCASE,
    Note TEXT COLLATE NOCASE,
    DOB DATE);

CREATE TABLE PATIENTREVIEW(
    PatientID VARCHAR(10) COLLATE NOCASE REFERENCES PATIENT(PatientID) ON DELETE CASCADE,
    Review VARCHAR(30) COLLATE NOCASE);

CREATE TABLE PATIENTALLERGY(
    PatientID VARCHAR(10) COLLATE NOCASE REFERENCES PATIENT(PatientID) ON DELETE CASCADE,
    Allergy VARCHAR(30) COLLATE NOCASE);

CREATE TABLE APPOINTMENT(
    AppDate DATE,
    AppTime DATETIME,
    PatientID VARCHAR(10) COLLATE NOCASE REFERENCES PATIENT(PatientID) ON DELETE CASCADE,
    Treatment VARCHAR(50) COLLATE NOCASE,
    Status VARCHAR(10) COLLATE NOCASE,
    ID INT,
    Dur SMALLINT);

CREATE TABLE BLOCKAPP(
    AppDate DATE,
    FromTime DATETIME,
    TillTime DATETIME,
    Reason VARCHAR(30) COLLATE NOCASE,
    ID INT,
    PRIMARY KEY(AppDate, ID));

CREATE TABLE REFERENCE(
    Name VARCHAR(30) COLLATE NOCASE,
    Specialist VARCHAR(30) COLLATE NOCASE,
    ContactNumber VARCHAR(13) COLLATE NOCASE,
    Address VARCHAR(30) COLLATE NOCASE);

-- ---------------------------------------------------------------- cases and checkups
CREATE TABLE BASECASE(
    CaseNumber VARCHAR(10) COLLATE NOCASE PRIMARY KEY,
    PatientID VARCHAR(10) COLLATE NOCASE REFERENCES PATIENT(PatientID) ON DELETE CASCADE,
    CaseTopic VARCHAR(30) COLLATE NOCASE,
    RefBy VARCHAR(30) COLLATE NOCASE,
    TrtDoctor VARCHAR(30) COLLATE NOCASE);

CREATE TABLE CHIEFCOMPLAINT(
    Complaint VARCHAR(50) COLLATE NOCASE,
    CaseNumber VARCHAR(10) COLLATE NOCASE REFERENCES BASECASE(CaseNumber) ON DELETE CASCADE);

CREATE TABLE CHECKUP(
    CheckupNumber VARCHAR(10) COLLATE NOCASE PRIMARY KEY,
    PatientID VARCHAR(10) COLLATE NOCASE,
    CTime DATETIME,
    CaseNumber VARCHAR(10) COLLATE NOCASE REFERENCES BASECASE(CaseNumber) ON DELETE CASCADE);

CREATE TABLE OBSERVATION(
    CheckupNumber VARCHAR(10) COLLATE NOCASE REFERENCES CHECKUP(CheckupNumber) ON DELETE CASCADE,
    Region VARCHAR(50) COLLATE NOCASE,
    Value VARCHAR(50) COLLATE NOCASE);

CREATE TABLE INVESTIGATION(
    CheckupNumber VARCHAR(10) COLLATE NOCASE REFERENCES CHECKUP(CheckupNumber) ON DELETE CASCADE,
    Invest VARCHAR(50) COLLATE NOCASE,
    Note VARCHAR(300) COLLATE NOCASE,
    Report "VARCHAR(MAX)" COLLATE NOCASE);

CREATE TABLE DIAGNOSIS(
    CheckupNumber VARCHAR(10) COLLATE NOCASE REFERENCES CHECKUP(CheckupNumber) ON DELETE CASCADE,
    Region VARCHAR(50) COLLATE NOCASE,
    Value VARCHAR(50) COLLATE NOCASE);

CREATE TABLE TREATMENTPLAN(
    CheckupNumber VARCHAR(10) COLLATE NOCASE REFERENCES CHECKUP(CheckupNumber) ON DELETE CASCADE,
    Treatment VARCHAR(50) COLLATE NOCASE);

CREATE TABLE TREATMENTDONE(
    CheckupNumber VARCHAR(10) COLLATE NOCASE REFERENCES CHECKUP(CheckupNumber) ON DELETE CASCADE,
    Treatment VARCHAR(100) COLLATE NOCASE);

CREATE TABLE TREATMENTDATA(
    CheckupNumber VARCHAR(10) COLLATE NOCASE REFERENCES CHECKUP(CheckupNumber) ON DELETE CASCADE,
    TrtData1 VARCHAR(20) COLLATE NOCASE,
    TrtData2 VARCHAR(20) COLLATE NOCASE,
    TrtData3 VARCHAR(20) COLLATE NOCASE,
    TrtData4 VARCHAR(20) COLLATE NOCASE);

CREATE TABLE PRESCRIPTION(
    CheckupNumber VARCHAR(10) COLLATE NOCASE REFERENCES CHECKUP(CheckupNumber) ON DELETE CASCADE,
    Medicine VARCHAR(50) COLLATE NOCASE,
    Period VARCHAR(50) COLLATE NOCASE,
    Qty FLOAT,
    Rate FLOAT);

CREATE TABLE OTHERDETAILS(
    CheckupNumber VARCHAR(10) COLLATE NOCASE REFERENCES CHECKUP(CheckupNumber) ON DELETE CASCADE,
    OtherDetail "VARCHAR(MAX)" COLLATE NOCASE);

CREATE TABLE INSTRUCTION(
    CheckupNumber VARCHAR(10) COLLATE NOCASE REFERENCES CHECKUP(CheckupNumber) ON DELETE CASCADE,
    Instruct VARCHAR(100) COLLATE NOCASE);

CREATE TABLE INVOICE(
    CheckupNumber VARCHAR(10) COLLATE NOCASE REFERENCES CHECKUP(CheckupNumber) ON DELETE CASCADE,
    CTime DATETIME,
    Name VARCHAR(30) COLLATE NOCASE,
    RefBy VARCHAR(30) COLLATE NOCASE,
    Total FLOAT);

CREATE TABLE INVOICEITEMS(
    CheckupNumber VARCHAR(10) COLLATE NOCASE REFERENCES CHECKUP(CheckupNumber) ON DELETE CASCADE,
    Particulars VARCHAR(30) COLLATE NOCASE,
    Amount FLOAT);

-- Check boxes of the checkup screen, in the order of Checkup.SavingNewCheckup.vb/Checkup.UpdatingSavedCheckup.vb's INSERT INTO APQ.
CREATE TABLE APQ(
    CheckupNumber VARCHAR(10) COLLATE NOCASE REFERENCES CHECKUP(CheckupNumber) ON DELETE CASCADE,
    Review SMALLINT,
    Observation SMALLINT,
    Investigation SMALLINT,
    Diagnosis SMALLINT,
    OtherDetail SMALLINT,
    TreatmentPlan SMALLINT,
    TreatmentDone SMALLINT,
    Prescription SMALLINT,
    Instruction SMALLINT,
    Complaint SMALLINT,
    TreatmentData SMALLINT,
    TrtDoctor SMALLINT,
    PcrbFees BIT);

CREATE TABLE MEDCERTIFICATE(
    CheckupNumber VARCHAR(10) COLLATE NOCASE REFERENCES CHECKUP(CheckupNumber) ON DELETE CASCADE,
    DocName VARCHAR(30) COLLATE NOCASE,
    RegNo VARCHAR(15) COLLATE NOCASE,
    PatName VARCHAR(30) COLLATE NOCASE,
    Sex VARCHAR(7) COLLATE NOCASE,
    TrtDisease VARCHAR(30) COLLATE NOCASE,
    TrtDate DATETIME,
    FromDate DATETIME,
    ToDate DATETIME,
    SugRest VARCHAR(10) COLLATE NOCASE,
    NowDate DATETIME,
    Place VARCHAR(20) COLLATE NOCASE,
    MedCertiContent VARCHAR(750) COLLATE NOCASE);

-- ---------------------------------------------------------------- medicines, fees, purchases
-- ID is the identity column the Updater adds (step 15.12); MedicineDetail's INSERT gives the
-- other nine values.
CREATE TABLE MEDICINE(
    Category VARCHAR(30) COLLATE NOCASE,
    Generic VARCHAR(30) COLLATE NOCASE,
    Name VARCHAR(30) COLLATE NOCASE,
    Frequency VARCHAR(20) COLLATE NOCASE,
    AfBf VARCHAR(5) COLLATE NOCASE,
    Duration VARCHAR(5) COLLATE NOCASE,
    Rate FLOAT,
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    FixedRate BIT,
    Stock FLOAT);

CREATE TABLE FEES(
    Name VARCHAR(30) COLLATE NOCASE,
    Rate FLOAT);

CREATE TABLE PURCHASE(
    PurchaseNumber VARCHAR(10) COLLATE NOCASE NOT NULL PRIMARY KEY,
    BillTime DATETIME,
    BillNumber VARCHAR(20) COLLATE NOCASE,
    Name VARCHAR(50) COLLATE NOCASE,
    Phone VARCHAR(15) COLLATE NOCASE,
    TIN VARCHAR(20) COLLATE NOCASE,
    Address VARCHAR(100) COLLATE NOCASE,
    InterState BIT,
    Discount FLOAT,
    Tax FLOAT,
    RoundOff FLOAT,
    Total FLOAT);

CREATE TABLE PURCHASEITEMS(
    PurchaseNumber VARCHAR(10) COLLATE NOCASE,
    Item VARCHAR(30) COLLATE NOCASE,
    Qty FLOAT,
    Unit VARCHAR(10) COLLATE NOCASE,
    Rate FLOAT,
    Discount FLOAT,
    TaxPercent FLOAT,
    TaxAmount FLOAT,
    Amount FLOAT,
    CONSTRAINT FK_PURCHASE_PURCHASEITEMS FOREIGN KEY (PurchaseNumber) REFERENCES PURCHASE(PurchaseNumber));

-- ---------------------------------------------------------------- pick lists (Templates)
CREATE TABLE EDITCASETOPIC(CaseTopic VARCHAR(50) COLLATE NOCASE);
CREATE TABLE EDITCOMPLAINT(Complaint VARCHAR(50) COLLATE NOCASE);
CREATE TABLE EDITREVIEW(Review VARCHAR(30) COLLATE NOCASE);
CREATE TABLE EDITOBSREG(Obs VARCHAR(50) COLLATE NOCASE);
CREATE TABLE EDITOBSVALUE(Obs VARCHAR(50) COLLATE NOCASE);
CREATE TABLE EDITDIAREG(Dia VARCHAR(50) COLLATE NOCASE);
CREATE TABLE EDITDIAVALUE(Dia VARCHAR(50) COLLATE NOCASE);
CREATE TABLE EDITINVEST(Invest VARCHAR(50) COLLATE NOCASE);
CREATE TABLE EDITINSTRUCT(Instruct VARCHAR(50) COLLATE NOCASE);
CREATE TABLE EDITPLANTRT(Treatment VARCHAR(50) COLLATE NOCASE);
CREATE TABLE EDITDONETRT(Treatment VARCHAR(50) COLLATE NOCASE);
CREATE TABLE EDITAPPTRT(Treatment VARCHAR(50) COLLATE NOCASE, "Limit" INT);
CREATE TABLE EDITFREQUENCY(Frequency VARCHAR(20) COLLATE NOCASE PRIMARY KEY);
CREATE TABLE EDITADDRESS(ShortName VARCHAR(20) COLLATE NOCASE PRIMARY KEY, Address VARCHAR(50) COLLATE NOCASE);

-- ---------------------------------------------------------------- PROFIT's Expense screen (linked into DOCTOR)
CREATE TABLE EXPENSE(
    ExpNumber VARCHAR(10) COLLATE NOCASE NOT NULL PRIMARY KEY,
    BillTime DATE,
    Name VARCHAR(50) COLLATE NOCASE,
    ContactNumber VARCHAR(13) COLLATE NOCASE,
    TIN VARCHAR(15) COLLATE NOCASE,
    POS VARCHAR(30) COLLATE NOCASE,
    Address VARCHAR(100) COLLATE NOCASE,
    Area VARCHAR(30) COLLATE NOCASE,
    RefNumber VARCHAR(20) COLLATE NOCASE,
    DiscountTotal FLOAT,
    VAT FLOAT,
    RoundOff FLOAT,
    Total FLOAT,
    Present BIT,
    OpenFlag BIT,
    InterState BIT,
    AmountPaid FLOAT,
    BankPaid FLOAT,
    BankNote VARCHAR(50) COLLATE NOCASE,
    URD BIT);

CREATE TABLE EXPENSEITEMS(
    ExpNumber VARCHAR(10) COLLATE NOCASE,
    Category VARCHAR(50) COLLATE NOCASE,
    ItemSpec VARCHAR(100) COLLATE NOCASE,
    HSN VARCHAR(8) COLLATE NOCASE,
    Qty FLOAT,
    Unit VARCHAR(15) COLLATE NOCASE,
    Rate FLOAT,
    DiscountPercent FLOAT,
    Discount FLOAT,
    VATPercent FLOAT,
    VAT FLOAT,
    Amount FLOAT,
    CONSTRAINT FK_EXPENSEITEMS_EXPENSE FOREIGN KEY (ExpNumber) REFERENCES EXPENSE(ExpNumber) ON DELETE CASCADE);

-- Only read by the Expense screen (party look-ups and balance); DOCTOR writes none of them.
CREATE TABLE DISTRIBUTOR(
    Name VARCHAR(50) COLLATE NOCASE NOT NULL PRIMARY KEY,
    TIN VARCHAR(15) COLLATE NOCASE,
    ContactNumber VARCHAR(13) COLLATE NOCASE,
    Address VARCHAR(100) COLLATE NOCASE,
    Area VARCHAR(30) COLLATE NOCASE);

CREATE TABLE CLIENTS(
    Name VARCHAR(50) COLLATE NOCASE NOT NULL PRIMARY KEY,
    TIN VARCHAR(15) COLLATE NOCASE,
    ContactNumber VARCHAR(13) COLLATE NOCASE,
    Address VARCHAR(100) COLLATE NOCASE,
    Area VARCHAR(30) COLLATE NOCASE);

CREATE TABLE TAXINVOICE(
    Name VARCHAR(50) COLLATE NOCASE,
    TIN VARCHAR(15) COLLATE NOCASE,
    ContactNumber VARCHAR(13) COLLATE NOCASE,
    Address VARCHAR(100) COLLATE NOCASE,
    Area VARCHAR(30) COLLATE NOCASE);

CREATE TABLE RETURNSALES(
    Name VARCHAR(50) COLLATE NOCASE,
    Total FLOAT,
    Present BIT,
    AmountPaid FLOAT,
    BankPaid FLOAT);

CREATE TABLE PAYMENT(
    DistributorName VARCHAR(50) COLLATE NOCASE,
    Amount FLOAT,
    CrDr VARCHAR(10) COLLATE NOCASE);

CREATE TABLE UNITS(
    ItemCode VARCHAR(20) COLLATE NOCASE,
    Unit VARCHAR(15) COLLATE NOCASE);

-- ================================================================ first rows
INSERT INTO VERSION(VersionCount) VALUES('18.12');

INSERT INTO DEMO(DemoCount) VALUES(0);

-- Folders are relative to the program's folder (the working folder when the program is started
-- there): Data holds Storage.mdf and the Images and Reports folders the code writes.
INSERT INTO FORMATSERVER(ServerName, DataLocation, AutoBackupLocation)
    VALUES('LocalHost', 'Data', 'Backup of PELDEVO DOCTOR');

-- Defaults as the Updaters set them (DOCTOR's splash.vb; PROFIT's for the Expense screen's columns).
INSERT INTO FORMAT(Currency, PrescType, DoctorType, Place,
                   SalesPOS, QtyDecimal, InputVATMethod, URDOption, TypeAndSearch, AutoAmount,
                   PaymentMode, DisplayPRateColumn, AutoRoundOff, VATBifur)
    VALUES('Rs', 'Categorized', 'Other', '-',
           '', 3, 'Exclusive', 0, 0, 1,
           'Cash', 'Yes', 1, 1);

INSERT INTO FORMATPRINT(H1, H2, H3, H4, H5, BillSize, Footer, Company, PrintPreview, ReportSize,
                        HeaderInvoice, HeaderCheckup, HeaderReport, MrgTop, MrgBtm, MrgLeft, MrgRight,
                        PurchaseSize, Attributes, EstFooter, Signature)
    VALUES('', '', '', '', '', 'A4', '', 'True', 'True', 'A4',
           1, 1, 1, 'Minimum', 'Minimum', 'Minimum', 'Minimum',
           'A4', '', '', '');

INSERT INTO FORMATCHECKUP(Obs1, Obs2, Dia1, Dia2, TrtData1, TrtData2, TrtData3, TrtData4, DefaultAllergy)
    VALUES('Region', 'Value', 'Region', 'Value', 'Column1', 'Column2', 'Column3', 'Column4', '');

INSERT INTO FORMATSMS(DocName, DocMail, DocPh, CompName, TransSMS, OwnerNumber, SendOwner, Signature)
    VALUES('The Doctor', '-', '-', 'Us', 0, '', 0, 'Have a nice day.');

-- The frequency list the Updater's step 15.20 puts in.
INSERT INTO EDITFREQUENCY(Frequency) VALUES('0-0-1'),('0-1-0'),('0-1-1'),('1-0-0'),('1-0-1'),('1-1-0'),('1-1-1'),('S.O.S');

-- The one user of a new installation: Admin, password admin, every right.
INSERT INTO USERMASTER(UserName, Type, Password, Clue, Editing, Appointment, Checkup, Reports, Msg, RegNo, Trans)
    VALUES('Admin', 'Admin', 'admin', 'See the README', 1, 1, 1, 1, 1, '-', 1);

-- MASTER stays empty: the licence is unregistered and the program starts through Continue Free.
