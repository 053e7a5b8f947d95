-- VISitor database (SQLite dialect) used instead of the original Jet visitordtb.mdb.
-- Built with: sqlite3 visitordtb.mdb < visitordtb.sql
--
-- Type conventions the ADODB stand-in relies on:
--   AutoNumber ids INTEGER PRIMARY KEY AUTOINCREMENT, other integers/ids INTEGER,
--   Yes/No BOOLEAN stored 0/1, dates DATETIME stored as text 'yyyy-MM-dd HH:mm:ss',
--   text TEXT, image bytes BLOB.
-- Defaults exist only where the program adds a row with AddNew, leaves the column unset
-- and later reads it.

BEGIN TRANSACTION;

-- ---------------------------------------------------------------------------------------
-- Application
-- ---------------------------------------------------------------------------------------

CREATE TABLE tblApp (
    idAppSetting INTEGER PRIMARY KEY AUTOINCREMENT,
    AppName TEXT,
    Description TEXT,
    HomePrisonHouse INTEGER,
    GlobalUserMustUsePassword BOOLEAN,
    PassFailAttemp INTEGER,
    MinPassLen INTEGER,
    DefaultCountryId INTEGER,
    VisitStartTime DATETIME,
    VisitEndTime DATETIME,
    VisitInterval INTEGER,
    VisitMaxCountInInterval INTEGER,
    VisitMaxLen INTEGER,
    TurboHelpActive BOOLEAN,
    TurboHelpCreating BOOLEAN,
    TurboHelpLoadControls BOOLEAN,
    MaxResultRowsCount INTEGER
);

CREATE TABLE tblAppForms (
    FormId INTEGER PRIMARY KEY AUTOINCREMENT,
    FormName TEXT,
    xHelpMsg INTEGER                -- help topic id
);

CREATE TABLE tblAppControl (
    idControl INTEGER PRIMARY KEY AUTOINCREMENT,
    xControName TEXT,
    xControlType INTEGER,
    xForm INTEGER,
    xHelpMsg TEXT,
    xIndex INTEGER,
    xParentObject INTEGER
);

CREATE TABLE tblAppParentObjects (
    idParentObject INTEGER PRIMARY KEY AUTOINCREMENT
);

CREATE TABLE tblAppDefinitionsForPanelSearching (
    xControl INTEGER,
    xPersonRoleId INTEGER,
    xShow BOOLEAN
);

-- ---------------------------------------------------------------------------------------
-- Validity, persons, names, titles, photos
-- ---------------------------------------------------------------------------------------

CREATE TABLE tblValidity (
    idValidity INTEGER PRIMARY KEY AUTOINCREMENT,
    ValidityFrom DATETIME,
    ValidityTill DATETIME,
    ForEver BOOLEAN,
    MainValidity BOOLEAN,
    Added DATETIME
);

CREATE TABLE tblPerson (
    idPerson INTEGER PRIMARY KEY AUTOINCREMENT,
    BDate DATETIME,
    BDateIsNotKnow BOOLEAN,
    Sex INTEGER DEFAULT 0,          -- clsGenerator inserts an empty row, clsPerson reads Sex at once
    tmpName TEXT,
    Added DATETIME
);

CREATE TABLE iTypeOfSex (
    IDsex INTEGER PRIMARY KEY AUTOINCREMENT,
    SexType TEXT,
    IsMan BOOLEAN,
    IsWoman BOOLEAN,
    RodSlova INTEGER
);

CREATE TABLE iPersonRoles (
    idPersonType INTEGER PRIMARY KEY AUTOINCREMENT,
    PersonType TEXT,
    Popis TEXT
);

CREATE TABLE tblAssignedPersonsRoles (
    IDrole INTEGER PRIMARY KEY AUTOINCREMENT,
    PersonIdx INTEGER,
    PersonRole INTEGER,
    Period INTEGER,
    Added DATETIME
);

CREATE TABLE iMainTypeNames (
    idMainNamePart INTEGER PRIMARY KEY AUTOINCREMENT,
    Rank INTEGER
);

CREATE TABLE iTypeNames (
    idTypeName INTEGER PRIMARY KEY AUTOINCREMENT,
    TypeName TEXT,
    Popis TEXT,
    Rank INTEGER,
    PartOfName INTEGER
);

CREATE TABLE iNames (
    idNamesWord INTEGER PRIMARY KEY AUTOINCREMENT,
    xNamesWord TEXT,
    SavedAs INTEGER
);

CREATE TABLE tblNameOfPersons (
    IDname INTEGER PRIMARY KEY AUTOINCREMENT,
    PersonIdx INTEGER,
    xName INTEGER,
    NameType INTEGER
);

CREATE TABLE person_iTitulPositions (
    TitulPositonId INTEGER PRIMARY KEY AUTOINCREMENT,
    PositionDescription TEXT,
    AtStart BOOLEAN,
    AtEnd BOOLEAN
);

CREATE TABLE person_iTituls (
    TitulId INTEGER PRIMARY KEY AUTOINCREMENT,
    Titul TEXT,
    TitulPosition INTEGER,
    IsNone BOOLEAN
);

CREATE TABLE person_tblTitulOfPerson (
    PersonTitulId INTEGER PRIMARY KEY AUTOINCREMENT,
    PersonId INTEGER,
    TitulId INTEGER,
    ValidateId INTEGER
);

CREATE TABLE iPhotoTypes (
    iPhotoType INTEGER PRIMARY KEY AUTOINCREMENT,
    PhotoType TEXT,
    PersonRole INTEGER,
    Level INTEGER
);

CREATE TABLE tblPhoto (
    idPhoto INTEGER PRIMARY KEY AUTOINCREMENT,
    PhotoData BLOB,
    SourceFile TEXT,
    PhotoDescription TEXT,
    PhotoForPersonId INTEGER,
    PhotoTypeId INTEGER,
    PhotoTag TEXT
);

CREATE TABLE iWords (
    idWord INTEGER PRIMARY KEY AUTOINCREMENT,
    xWord TEXT
);

CREATE TABLE iWords4Sex (
    WordNeutral INTEGER,            -- iWords.idWord
    ForSex INTEGER,                 -- iTypeOfSex.IDsex
    Word4Sex TEXT
);

-- ---------------------------------------------------------------------------------------
-- Addresses
-- ---------------------------------------------------------------------------------------

CREATE TABLE adres_tblStates (
    idStat INTEGER PRIMARY KEY AUTOINCREMENT,
    StatName TEXT,
    StatShortName TEXT
);

CREATE TABLE adres_tblTowns (
    idTown INTEGER PRIMARY KEY AUTOINCREMENT,
    TownName TEXT,
    PSC TEXT,
    StatId INTEGER
);

CREATE TABLE adres_tblStreets (
    idStreet INTEGER PRIMARY KEY AUTOINCREMENT,
    TownId INTEGER,
    StreetName TEXT
);

CREATE TABLE adres_tblAdress (
    idAdresa INTEGER PRIMARY KEY AUTOINCREMENT,
    StreetId INTEGER,
    HouseNbr TEXT
);

CREATE TABLE adres_iAdressTypes (
    idAdressType INTEGER PRIMARY KEY AUTOINCREMENT,
    AdressType TEXT,
    AdressTypeShortly TEXT,
    Importantlevel INTEGER
);

CREATE TABLE adres_PersonsAdress (
    idPersonAdress INTEGER PRIMARY KEY AUTOINCREMENT,
    PersonId INTEGER,
    AdressId INTEGER,
    AdresstypeId INTEGER,
    Added DATETIME,
    AddedBy INTEGER
);

-- ---------------------------------------------------------------------------------------
-- Users and permissions
-- ---------------------------------------------------------------------------------------

CREATE TABLE app_iUserRoles (
    idURole INTEGER PRIMARY KEY AUTOINCREMENT,
    RoleName TEXT,
    Popis TEXT,
    IsDefault BOOLEAN,
    IsUnSpecific BOOLEAN
);

CREATE TABLE app_iActivityGroups (
    idActivityGroup INTEGER PRIMARY KEY AUTOINCREMENT,
    ActivityGroup TEXT,
    Popis TEXT,
    IconIdx INTEGER
);

CREATE TABLE app_iUserActivity (
    idActivity INTEGER PRIMARY KEY AUTOINCREMENT,
    Activity TEXT,
    Popis TEXT,
    ActivityGroup INTEGER,
    IconIdx INTEGER,
    IsUserOperation BOOLEAN
);

CREATE TABLE app_tblRolesPermissions (
    Role INTEGER,
    Activity INTEGER,
    CanDo BOOLEAN
);

CREATE TABLE app_tblEmployClassPermissions (
    EmpClass INTEGER,
    Activity INTEGER,
    CanDo BOOLEAN
);

CREATE TABLE app_tblUsers (
    idUser INTEGER PRIMARY KEY AUTOINCREMENT,
    ParentPerson INTEGER,
    UserTypeId INTEGER,
    AssignedRoleOfUserId INTEGER,
    Platnost INTEGER,
    ParentEmployee INTEGER DEFAULT 0,   -- clsGenerator.CreateNewUser leaves these three unset
    AutoLogged BOOLEAN DEFAULT 0,
    PassHash INTEGER DEFAULT 0,         -- 0 = no password
    WinUsrName TEXT
);

-- ---------------------------------------------------------------------------------------
-- Employees
-- ---------------------------------------------------------------------------------------

CREATE TABLE emp_iSluzHodn (
    idSluzHodn INTEGER PRIMARY KEY AUTOINCREMENT,
    SluzHodn TEXT,
    Level INTEGER
);

CREATE TABLE emp_iHodnost (
    idHodnost INTEGER PRIMARY KEY AUTOINCREMENT,
    Hodnost TEXT,
    Shortcut TEXT,
    SluzHodnost INTEGER,
    Level INTEGER,
    IsArmed BOOLEAN
);

CREATE TABLE emp_iEmployClass (
    idEmployJob INTEGER PRIMARY KEY AUTOINCREMENT,
    JobsClassName TEXT,
    Shortcut TEXT,
    Level INTEGER,
    NextHigher INTEGER,
    IsCivil BOOLEAN,
    Armed INTEGER,                  -- emp_iHodnost.idHodnost
    SFce INTEGER,                   -- emp_iSluzHodn.idSluzHodn
    DiscPwr INTEGER,
    CanBeVisitHeadMaster BOOLEAN
);

CREATE TABLE emp_tblEmployees (
    idEmployee INTEGER PRIMARY KEY AUTOINCREMENT,
    PersonId INTEGER,
    JobsClasificationId INTEGER,
    ValidityId INTEGER,
    EmpCode TEXT,
    Virtual BOOLEAN DEFAULT 0,      -- clsGenerator.CreateNewEmployee leaves these four unset
    ActiveItem BOOLEAN DEFAULT 1,   -- a new employee is active; "remove" sets it to 0
    CanBeVisitHeadMaster BOOLEAN DEFAULT 0,
    Added DATETIME DEFAULT (strftime('%Y-%m-%d %H:%M:%S', 'now', 'localtime'))
);

-- ---------------------------------------------------------------------------------------
-- Prison house, departments, rooms
-- ---------------------------------------------------------------------------------------

CREATE TABLE pev_tblVeznice (
    idVeznice INTEGER PRIMARY KEY AUTOINCREMENT,
    VezniceNazev TEXT,
    AdresaId INTEGER,
    HeadMaster INTEGER
);

CREATE TABLE pev_tblOddeleni (
    idOddeleni INTEGER PRIMARY KEY AUTOINCREMENT,
    OddelniName TEXT,
    Popis TEXT,
    VezniceId INTEGER,
    ActiveItem BOOLEAN,
    ValidityId INTEGER,
    ForMainPrisonType INTEGER,
    VisitRoom INTEGER,
    VisitGroup INTEGER
);

CREATE TABLE pev_iRoomsTypes (
    idRoomType INTEGER PRIMARY KEY AUTOINCREMENT,
    RoomType TEXT
);

CREATE TABLE pev_tblRooms (
    idRoom INTEGER PRIMARY KEY AUTOINCREMENT,
    RoomName TEXT,
    OddeleniId INTEGER,
    Capacity INTEGER,
    RoomType INTEGER,
    ActiveItem BOOLEAN
);

CREATE TABLE pev_tblPrisonMoving (
    idPrisonMoving INTEGER PRIMARY KEY AUTOINCREMENT,
    PrisonId INTEGER,
    RoomId INTEGER,
    ValidityId INTEGER,
    Added DATETIME,
    AddedBy INTEGER
);

CREATE TABLE pev_tblPrisonPhotos (
    idPrisonPhoto INTEGER PRIMARY KEY AUTOINCREMENT,
    PrisonId INTEGER,
    PhotoId INTEGER,
    PhotoType INTEGER,
    IsMainPhoto BOOLEAN,
    UseAsMiniPhoto BOOLEAN,
    Added DATETIME,
    AddedBy INTEGER
);

CREATE TABLE pev_tblTimeOfPenalty (
    idTimeOfPenalty INTEGER PRIMARY KEY AUTOINCREMENT,
    TimePenalty INTEGER,            -- days
    Added DATETIME
);

-- ---------------------------------------------------------------------------------------
-- Prisoners
-- ---------------------------------------------------------------------------------------

CREATE TABLE prison_iMainPrisonTypes (
    idMPT INTEGER PRIMARY KEY AUTOINCREMENT,
    MainPrisonType INTEGER,         -- iWords.idWord
    IsVazba BOOLEAN,
    IsTrest BOOLEAN,
    mptImage INTEGER,
    mptColor INTEGER,
    VisitInterval INTEGER
);

CREATE TABLE prison_IdVazbaTypes (
    idTypVazby INTEGER PRIMARY KEY AUTOINCREMENT,
    Vazba TEXT,
    VazbaA BOOLEAN,
    VazbaB BOOLEAN,
    VazbaC BOOLEAN
);

CREATE TABLE prison_iTrestTypes (
    idTypTrest INTEGER PRIMARY KEY AUTOINCREMENT,
    Popis TEXT,
    Skupina TEXT,
    Nbr INTEGER
);

CREATE TABLE prison_iPrisonTypes (
    idPrisonType INTEGER PRIMARY KEY AUTOINCREMENT,
    PrisonType TEXT,
    MainPrisonType INTEGER,         -- prison_iMainPrisonTypes.idMPT
    Vazba INTEGER,                  -- prison_IdVazbaTypes.idTypVazby
    Trest INTEGER,                  -- prison_iTrestTypes.idTypTrest
    ptImage INTEGER,
    ptColor INTEGER,
    VisitMaxInvitations INTEGER
);

CREATE TABLE prison_iPrisonStatus (
    idPrisonStatus INTEGER PRIMARY KEY AUTOINCREMENT,
    PrisonStatus TEXT,
    PrStDecription TEXT,
    PSText TEXT,
    IsActiveStatus BOOLEAN,
    IsForVazba BOOLEAN,
    IsForTrest BOOLEAN,
    ActiveItem BOOLEAN
);

CREATE TABLE prison_tblPrisons (
    idPrison INTEGER PRIMARY KEY AUTOINCREMENT,
    PersonId INTEGER,
    PrisonType INTEGER DEFAULT 0,   -- clsGenerator.CreatePrison sets only PersonId; the type is set afterwards
    PrisonStatus INTEGER DEFAULT 1, -- nothing sets it for a new prisoner; 1 = ve věznici (shown in the explorer)
    VISkod TEXT,
    Platnost INTEGER DEFAULT 0
);

-- ---------------------------------------------------------------------------------------
-- Relatives
-- ---------------------------------------------------------------------------------------

CREATE TABLE relative_iRelations (
    idRelationShip INTEGER PRIMARY KEY AUTOINCREMENT,
    RelationName INTEGER,           -- iWords.idWord
    ReverseRelation INTEGER         -- relative_iRelations.idRelationShip
);

CREATE TABLE relative_tblRealationsShip (
    idRelativePerson INTEGER PRIMARY KEY AUTOINCREMENT,
    Person1InRelation INTEGER,
    Person2InRelation INTEGER,
    RealationsId INTEGER,
    Validity INTEGER
);

-- ---------------------------------------------------------------------------------------
-- Visits
-- ---------------------------------------------------------------------------------------

CREATE TABLE visit_iVisitGroups (
    idVisitGoup INTEGER PRIMARY KEY AUTOINCREMENT,
    VisitGroupName TEXT,
    Popis TEXT
);

CREATE TABLE visit_iVisitRoomTypes (
    idVisitsRoom INTEGER PRIMARY KEY AUTOINCREMENT,
    VRType TEXT,
    VRShortName TEXT,
    ShowShortName BOOLEAN,
    IsVirtualRoom BOOLEAN
);

-- clsComboFiller lists these ids but builds clsVisitRoom, which reads visit_iVisitRoomTypes:
-- both tables must use the same ids.
CREATE TABLE visit_tblVisitRooms (
    idVisitRooms INTEGER PRIMARY KEY AUTOINCREMENT,
    VRName TEXT
);

CREATE TABLE visit_iVisitsStatus (
    idVisitsStatus INTEGER PRIMARY KEY AUTOINCREMENT,
    VisitStatus TEXT,
    PopisStavu TEXT,
    WFvalue INTEGER,
    VisitDone BOOLEAN,
    VisitCanceled BOOLEAN
);

CREATE TABLE visiti_iVisitsRealTimeIntevals (
    idVisitInterval INTEGER PRIMARY KEY AUTOINCREMENT,
    VisitInterval TEXT,
    VIminutes INTEGER
);

CREATE TABLE visit_tblVisitDays (
    idVisitReal INTEGER PRIMARY KEY AUTOINCREMENT,
    DayOfVisitReal DATETIME,
    HeadMasterId INTEGER,
    VisitGroupId INTEGER,
    uVisitLength INTEGER,           -- visiti_iVisitsRealTimeIntevals.idVisitInterval
    Popis TEXT,
    Added DATETIME,
    AddedBy INTEGER
);

CREATE TABLE visit_tblBlockedVisit (
    idBlockedViRe INTEGER PRIMARY KEY AUTOINCREMENT,
    VisitReal INTEGER,              -- visit_tblVisitDays.idVisitReal
    DayVisit DATETIME,              -- the date of that visit day
    Blocked BOOLEAN,
    BlockedBy INTEGER,
    BlockedForReason TEXT,
    Added DATETIME,
    Validate INTEGER
);

CREATE TABLE visit_tblVisits (
    idVisit INTEGER PRIMARY KEY AUTOINCREMENT,
    PrisonId INTEGER,
    VisitDay INTEGER,
    VisitStart DATETIME,
    VisitEnd DATETIME,
    VisitRoom INTEGER,
    VisitCurrentStatus INTEGER,
    WithBox BOOLEAN,
    VisitReal BOOLEAN,
    InvPlanedBy INTEGER,
    InvSaved DATETIME,
    InvPrinted BOOLEAN,
    InvPrintedBy INTEGER,
    InvPrintedWhen DATETIME,
    VisitCancelInfo TEXT
);

CREATE TABLE visit_tblInvitations (
    idInvitations INTEGER PRIMARY KEY AUTOINCREMENT,
    VisitId INTEGER,
    InvitatedPerson INTEGER,        -- relative_tblRealationsShip.idRelativePerson
    PersonCame BOOLEAN
);

-- =======================================================================================
-- Rows the program needs to start, log in and fill its lists
-- =======================================================================================

-- Validities. No row 0: clsValidity saves a new validity by looking up its id 0.
INSERT INTO tblValidity (idValidity, ValidityFrom, ValidityTill, ForEver, MainValidity, Added) VALUES
    (1, '2024-01-01 00:00:00', '9999-12-31 00:00:00', 1, 1, '2024-01-01 00:00:00'),  -- department 1 (the prison)
    (2, '2024-01-01 00:00:00', '9999-12-31 00:00:00', 1, 1, '2024-01-01 00:00:00'),  -- user role of the first user
    (3, '2024-01-01 00:00:00', '9999-12-31 00:00:00', 1, 1, '2024-01-01 00:00:00');  -- account of the first user

-- Countries (DefaultCountryId = 1)
INSERT INTO adres_tblStates (idStat, StatName, StatShortName) VALUES
    (1, 'Česká republika', 'CZ');

INSERT INTO adres_iAdressTypes (idAdressType, AdressType, AdressTypeShortly, Importantlevel) VALUES
    (1, 'trvalé bydliště', 'TB', 1),
    (2, 'přechodné bydliště', 'PB', 2),
    (3, 'kontaktní adresa', 'KA', 3);

-- Home prison house and department 1, which the explorer takes for the prison itself.
INSERT INTO pev_tblVeznice (idVeznice, VezniceNazev, AdresaId, HeadMaster) VALUES
    (2, 'Vzorová věznice', 0, 0);

INSERT INTO pev_tblOddeleni (idOddeleni, OddelniName, Popis, VezniceId, ActiveItem, ValidityId, ForMainPrisonType, VisitRoom, VisitGroup) VALUES
    (1, 'Vzorová věznice', 'Věznice jako celek', 2, 1, 1, 1, 0, 0);

INSERT INTO tblApp (idAppSetting, AppName, Description, HomePrisonHouse, GlobalUserMustUsePassword,
                    PassFailAttemp, MinPassLen, DefaultCountryId, VisitStartTime, VisitEndTime,
                    VisitInterval, VisitMaxCountInInterval, VisitMaxLen, TurboHelpActive,
                    TurboHelpCreating, TurboHelpLoadControls, MaxResultRowsCount) VALUES
    (1, 'VISitor', 'Evidence návštěv vězňů', 2, 1,
     3, 5, 1, '1899-12-30 08:00:00', '1899-12-30 16:00:00',
     30, 3, 120, 0,
     0, 0, 50);

-- Panels of the person search (ucntrSearchPerson): the group boxes, and the ones shown, in
-- xIndex order, for a role (frmPersons and frmSelectPerson search role 1, any person).
INSERT INTO tblAppParentObjects (idParentObject) VALUES (1);

INSERT INTO tblAppControl (idControl, xControName, xControlType, xForm, xHelpMsg, xIndex, xParentObject) VALUES
    (1, 'gboxBasic', 1, 0, '', 1, 1),
    (2, 'gboxSex', 1, 0, '', 2, 1);

INSERT INTO tblAppDefinitionsForPanelSearching (xControl, xPersonRoleId, xShow) VALUES
    (1, 1, 1),
    (2, 1, 1);

-- Sex: ids are clsSex.eSexTypes (estMale = 2, estFemale = 3)
INSERT INTO iTypeOfSex (IDsex, SexType, IsMan, IsWoman, RodSlova) VALUES
    (2, 'muž', 1, 0, 1),
    (3, 'žena', 0, 1, 2);

-- Person roles: ids are clsPersonRole.ePersonRoles
INSERT INTO iPersonRoles (idPersonType, PersonType, Popis) VALUES
    (1, 'osoba', 'Libovolná osoba'),
    (2, 'vězeň', 'Osoba ve vazbě nebo ve výkonu trestu'),
    (3, 'zaměstnanec', 'Zaměstnanec věznice'),
    (4, 'příbuzný', 'Příbuzná nebo blízká osoba vězně'),
    (5, 'návštěvník', 'Návštěvník vězně'),
    (6, 'uživatel', 'Uživatel programu');

-- Name parts: ids are clsPersonName.eMainNamesTypes / eNamesTypes.
-- Main rank 1 = first names, 2 = surnames (surname-first display goes from the highest rank).
INSERT INTO iMainTypeNames (idMainNamePart, Rank) VALUES
    (1, 3),     -- nespecifikováno
    (2, 1),     -- jméno
    (3, 2);     -- příjmení

INSERT INTO iTypeNames (idTypeName, TypeName, Popis, Rank, PartOfName) VALUES
    (1, 'nespecifikováno', 'Nezařazená část jména', 1, 1),
    (2, 'jméno', 'Hlavní (křestní) jméno', 1, 2),
    (3, 'příjmení', 'Hlavní příjmení', 1, 3),
    (4, 'další jméno', 'Další křestní jméno', 2, 2),
    (5, 'další příjmení', 'Další příjmení', 2, 3);

-- Titles: title 1 is the "no title" entry (clsTitul default) and sits in a position that is
-- both before and after the name, so it heads both title lists.
INSERT INTO person_iTitulPositions (TitulPositonId, PositionDescription, AtStart, AtEnd) VALUES
    (1, 'před jménem', 1, 0),
    (2, 'před i za jménem', 1, 1),
    (3, 'za jménem', 0, 1);

INSERT INTO person_iTituls (TitulId, Titul, TitulPosition, IsNone) VALUES
    (1, '(bez titulu)', 2, 1),
    (2, 'Bc.', 1, 0),
    (3, 'Mgr.', 1, 0),
    (4, 'Ing.', 1, 0),
    (5, 'MUDr.', 1, 0),
    (6, 'JUDr.', 1, 0),
    (7, 'PhDr.', 1, 0),
    (8, 'RNDr.', 1, 0),
    (9, 'doc.', 1, 0),
    (10, 'prof.', 1, 0),
    (11, 'DiS.', 3, 0),
    (12, 'Ph.D.', 3, 0),
    (13, 'CSc.', 3, 0),
    (14, 'MBA', 3, 0);

-- Photo types per person role; Level 1 is the role's default type.
-- Type 1 is clsDtbImage.eFotoTypy.eftMainFoto.
INSERT INTO iPhotoTypes (iPhotoType, PhotoType, PersonRole, Level) VALUES
    (1, 'fotografie osoby', 1, 1),
    (2, 'portrét zepředu', 2, 1),
    (3, 'portrét z profilu', 2, 2),
    (4, 'celá postava', 2, 3),
    (5, 'zvláštní znamení', 2, 4),
    (6, 'fotografie zaměstnance', 3, 1),
    (7, 'fotografie příbuzného', 4, 1),
    (8, 'fotografie návštěvníka', 5, 1),
    (9, 'fotografie uživatele', 6, 1);

-- Photo 6: the "no photo" image (clsApp.GetNoImage), a blank 48x48 PNG.
INSERT INTO tblPhoto (idPhoto, PhotoData, SourceFile, PhotoDescription, PhotoForPersonId, PhotoTypeId, PhotoTag) VALUES
    (6, X'89504E470D0A1A0A0000000D4948445200000030000000300802000000D8606ED0000000364944415478DAEDCE411100000C0220FBA735822D767B4002D26722242424242424242424242424242424242424242424242424247467C5B551780949D4A60000000049454E44AE426082',
     '', 'bez fotografie', 0, 1, 'nofoto');

-- Words: names of the main prisoner types and of the relations.
INSERT INTO iWords (idWord, xWord) VALUES
    (1, 'neurčeno'),
    (2, 'vazba'),
    (3, 'výkon trestu'),
    (4, 'rodič'),
    (5, 'dítě'),
    (6, 'manžel/manželka'),
    (7, 'sourozenec'),
    (8, 'prarodič'),
    (9, 'vnouče'),
    (10, 'druh/družka'),
    (11, 'jiná blízká osoba');

-- The main prisoner type word for each sex (prison explorer lists).
INSERT INTO iWords4Sex (WordNeutral, ForSex, Word4Sex) VALUES
    (1, 2, 'vězeň'),
    (1, 3, 'vězenkyně'),
    (2, 2, 'obviněný'),
    (2, 3, 'obviněná'),
    (3, 2, 'odsouzený'),
    (3, 3, 'odsouzená');

-- Relations with their reverse (relation of person 2 to person 1 and back).
INSERT INTO relative_iRelations (idRelationShip, RelationName, ReverseRelation) VALUES
    (1, 4, 2),      -- rodič <-> dítě
    (2, 5, 1),
    (3, 6, 3),      -- manžel/manželka
    (4, 7, 4),      -- sourozenec
    (5, 8, 6),      -- prarodič <-> vnouče
    (6, 9, 5),
    (7, 10, 7),     -- druh/družka
    (8, 11, 8);     -- jiná blízká osoba

-- Prisoner types. Id 1 of each list means "not set" and is left out of the combos.
-- A prisoner's type can only be raised (clsPrisonData), so custody comes before sentence.
INSERT INTO prison_iMainPrisonTypes (idMPT, MainPrisonType, IsVazba, IsTrest, mptImage, mptColor, VisitInterval) VALUES
    (1, 1, 0, 0, 0, 0, 0),
    (2, 2, 1, 0, 0, 0, 14),
    (3, 3, 0, 1, 0, 0, 30);

INSERT INTO prison_IdVazbaTypes (idTypVazby, Vazba, VazbaA, VazbaB, VazbaC) VALUES
    (1, 'bez vazby', 0, 0, 0),
    (2, 'útěková (§ 67 a)', 1, 0, 0),
    (3, 'koluzní (§ 67 b)', 0, 1, 0),
    (4, 'předstižná (§ 67 c)', 0, 0, 1);

INSERT INTO prison_iTrestTypes (idTypTrest, Popis, Skupina, Nbr) VALUES
    (1, 'bez trestu', '', 0),
    (2, 'věznice s dohledem', 'A', 1),
    (3, 'věznice s dozorem', 'B', 2),
    (4, 'věznice s ostrahou', 'C', 3),
    (5, 'věznice se zvýšenou ostrahou', 'D', 4);

INSERT INTO prison_iPrisonTypes (idPrisonType, PrisonType, MainPrisonType, Vazba, Trest, ptImage, ptColor, VisitMaxInvitations) VALUES
    (1, 'neurčeno', 1, 1, 1, 0, 0, 0),
    (2, 'útěková vazba', 2, 2, 1, 0, 0, 4),
    (3, 'koluzní vazba', 2, 3, 1, 0, 0, 4),
    (4, 'předstižná vazba', 2, 4, 1, 0, 0, 4),
    (5, 'dohled (A)', 3, 1, 2, 0, 0, 4),
    (6, 'dozor (B)', 3, 1, 3, 0, 0, 4),
    (7, 'ostraha (C)', 3, 1, 4, 0, 0, 4),
    (8, 'zvýšená ostraha (D)', 3, 1, 5, 0, 0, 4);

INSERT INTO prison_iPrisonStatus (idPrisonStatus, PrisonStatus, PrStDecription, PSText, IsActiveStatus, IsForVazba, IsForTrest, ActiveItem) VALUES
    (1, 've věznici', 'Vězeň je přítomen ve věznici', 'V', 1, 1, 1, 1),
    (2, 'mimo věznici', 'Vězeň je dočasně mimo věznici (eskorta, nemocnice)', 'M', 1, 1, 1, 1),
    (3, 'propuštěn', 'Vězeň byl propuštěn', 'P', 0, 1, 1, 1),
    (4, 'přemístěn', 'Vězeň byl přemístěn do jiné věznice', 'Ř', 0, 1, 1, 1);

-- Room types: 1 is the general type of a new room and is not offered when changing the type.
INSERT INTO pev_iRoomsTypes (idRoomType, RoomType) VALUES
    (1, 'místnost'),
    (2, 'cela'),
    (3, 'ložnice');

-- Visits
INSERT INTO visit_iVisitsStatus (idVisitsStatus, VisitStatus, PopisStavu, WFvalue, VisitDone, VisitCanceled) VALUES
    (1, 'před naplánováním', 'Návštěva se připravuje', 0, 0, 0),
    (2, 'naplánovaná', 'Návštěva je naplánována', 1, 0, 0),
    (3, 'čeká na realizaci', 'Návštěvníci se dostavili a čekají', 2, 0, 0),
    (4, 'realizovaná', 'Návštěva proběhla', 3, 1, 0),
    (5, 'zrušená', 'Návštěva byla zrušena', 4, 0, 1),
    (6, 'nerealizovaná', 'Návštěvníci se nedostavili', 5, 0, 0),
    (7, 'předčasně ukončená', 'Návštěva byla ukončena před stanoveným časem', 6, 1, 0);

INSERT INTO visit_iVisitGroups (idVisitGoup, VisitGroupName, Popis) VALUES
    (1, 'všichni', 'Návštěvy všech vězňů'),
    (2, 'vazba', 'Návštěvy obviněných'),
    (3, 'výkon trestu', 'Návštěvy odsouzených');

INSERT INTO visiti_iVisitsRealTimeIntevals (idVisitInterval, VisitInterval, VIminutes) VALUES
    (1, 'standardní návštěvy (90 minut)', 90),
    (2, 'krátké návštěvy (60 minut)', 60),
    (3, 'dlouhé návštěvy (180 minut)', 180);

INSERT INTO visit_iVisitRoomTypes (idVisitsRoom, VRType, VRShortName, ShowShortName, IsVirtualRoom) VALUES
    (1, 'návštěvní místnost', 'NM', 0, 0),
    (2, 'návštěvní místnost s přepážkou', 'P', 1, 0);

INSERT INTO visit_tblVisitRooms (idVisitRooms, VRName) VALUES
    (1, 'návštěvní místnost'),
    (2, 'návštěvní místnost s přepážkou');

-- Employees: class 1 (Level 0) means "not classified", rank 1 (Level 0) "no rank".
INSERT INTO emp_iSluzHodn (idSluzHodn, SluzHodn, Level) VALUES
    (1, 'bez služební hodnosti', 0),
    (2, 'referent', 1),
    (3, 'vrchní referent', 2),
    (4, 'asistent', 3),
    (5, 'vrchní asistent', 4),
    (6, 'inspektor', 5),
    (7, 'vrchní inspektor', 6),
    (8, 'komisař', 7),
    (9, 'vrchní komisař', 8),
    (10, 'rada', 9),
    (11, 'vrchní rada', 10);

INSERT INTO emp_iHodnost (idHodnost, Hodnost, Shortcut, SluzHodnost, Level, IsArmed) VALUES
    (1, 'bez hodnosti', '', 1, 0, 0),
    (2, 'strážmistr', 'stržm', 2, 1, 1),
    (3, 'nadstrážmistr', 'nstržm', 3, 2, 1),
    (4, 'praporčík', 'prap', 4, 3, 1),
    (5, 'nadpraporčík', 'nprap', 5, 4, 1),
    (6, 'poručík', 'por', 6, 5, 1),
    (7, 'nadporučík', 'npor', 7, 6, 1),
    (8, 'kapitán', 'kpt', 8, 7, 1),
    (9, 'major', 'mjr', 9, 8, 1),
    (10, 'podplukovník', 'pplk', 10, 9, 1),
    (11, 'plukovník', 'plk', 11, 10, 1);

INSERT INTO emp_iEmployClass (idEmployJob, JobsClassName, Shortcut, Level, NextHigher, IsCivil, Armed, SFce, DiscPwr, CanBeVisitHeadMaster) VALUES
    (1, 'nezařazen', '', 0, 0, 0, 1, 1, 0, 0),
    (2, 'občanský zaměstnanec', 'OZ', 1, 0, 1, 1, 1, 0, 0),
    (3, 'dozorce', 'DOZ', 2, 4, 0, 2, 2, 0, 0),
    (4, 'vrchní dozorce', 'VDOZ', 3, 5, 0, 4, 4, 1, 1),
    (5, 'vychovatel', 'VYCH', 3, 6, 0, 6, 6, 1, 1),
    (6, 'vedoucí oddělení výkonu', 'VOV', 4, 7, 0, 8, 8, 2, 1),
    (7, 'ředitel věznice', 'Ř', 5, 0, 0, 10, 10, 3, 1);

-- User roles, activities and permissions. A role with IsDefault = 1 takes its activities from
-- the employee class of the user (clsAppUser.Activities), not from app_tblRolesPermissions.
INSERT INTO app_iUserRoles (idURole, RoleName, Popis, IsDefault, IsUnSpecific) VALUES
    (1, 'Administrátor', 'Správce programu se všemi oprávněními', 0, 0),
    (2, 'Zaměstnanec', 'Oprávnění podle pracovního zařazení zaměstnance', 1, 0);

-- IconIdx indexes the icon list of the main window (frmMDI.imglistIkony).
INSERT INTO app_iActivityGroups (idActivityGroup, ActivityGroup, Popis, IconIdx) VALUES
    (1, 'Osoby', 'Evidence osob', 37),
    (2, 'Zaměstnanci', 'Evidence zaměstnanců', 38),
    (3, 'Uživatelé', 'Správa uživatelů programu', 36),
    (4, 'Vězni', 'Evidence vězňů', 39),
    (5, 'Návštěvy', 'Plánování a evidence návštěv', 40),
    (6, 'Věznice', 'Struktura věznice', 34),
    (7, 'Nastavení', 'Nastavení programu', 28);

-- Ids are clsAppUser.uUserActivity. IsUserOperation = 1 puts the activity in the module menu;
-- the others are permissions only.
INSERT INTO app_iUserActivity (idActivity, Activity, Popis, ActivityGroup, IconIdx, IsUserOperation) VALUES
    (1, 'Přístup do programu', 'Obecné oprávnění bez určení činnosti', 7, 8, 0),
    (2, 'Nová osoba', 'Zapsání nové osoby do evidence', 1, 21, 1),
    (3, 'Úprava osoby', 'Vyhledání a úprava údajů osoby', 1, 32, 1),
    (4, 'Odstranění osoby', 'Odstranění osoby z evidence', 1, 11, 0),
    (5, 'Nový zaměstnanec', 'Zapsání nového zaměstnance', 2, 24, 1),
    (6, 'Úprava zaměstnance', 'Úprava údajů zaměstnanců', 2, 25, 1),
    (7, 'Odstranění zaměstnance', 'Vyřazení zaměstnance z evidence', 2, 35, 1),
    (8, 'Nový uživatel', 'Založení nového uživatele programu', 3, 23, 1),
    (9, 'Úprava uživatele', 'Úprava údajů uživatelů programu', 3, 33, 1),
    (10, 'Zrušení uživatele', 'Zrušení uživatele programu', 3, 14, 1),
    (11, 'Nový vězeň', 'Zapsání nového vězně', 4, 22, 1),
    (12, 'Úprava údajů vězně', 'Úprava údajů vězně', 4, 4, 1),
    (13, 'Přemístění vězně', 'Přemístění vězně na jinou celu', 4, 13, 0),
    (14, 'Odstranění vězně', 'Odstranění vězně z evidence', 4, 11, 0),
    (15, 'Nová návštěva', 'Naplánování návštěvy vězně', 5, 31, 1),
    (16, 'Zrušení návštěvy', 'Zrušení naplánované návštěvy', 5, 15, 0),
    (17, 'Nový návštěvní den', 'Založení nového návštěvního dne', 5, 27, 1),
    (18, 'Blokování návštěvního dne', 'Zablokování návštěvního dne', 5, 14, 1),
    (19, 'Odstranění návštěvního dne', 'Odstranění návštěvního dne', 5, 11, 0),
    (20, 'Nastavení programu', 'Nastavení programu a číselníků', 7, 5, 1),
    (21, 'Údaje vězně', 'Zobrazení údajů vězně', 4, 29, 1),
    (22, 'Prohlížení návštěvních dnů', 'Zobrazení návštěvních dnů', 5, 30, 1),
    (23, 'Prohlížení návštěv', 'Zobrazení návštěv', 5, 40, 0),
    (24, 'Prohlížení údajů vězňů', 'Zobrazení údajů vězňů', 4, 39, 0),
    (25, 'Přehled osob', 'Vyhledání osob v evidenci', 1, 37, 1),
    (26, 'Přehled uživatelů', 'Seznam uživatelů programu', 3, 36, 1),
    (27, 'Průzkumník věznice', 'Oddělení, cely a vězni věznice', 6, 34, 1),
    (28, 'Úprava struktury věznice', 'Změny oddělení a místností věznice', 6, 28, 0);

INSERT INTO app_tblRolesPermissions (Role, Activity, CanDo) VALUES
    (1, 1, 1), (1, 2, 1), (1, 3, 1), (1, 4, 1), (1, 5, 1), (1, 6, 1), (1, 7, 1),
    (1, 8, 1), (1, 9, 1), (1, 10, 1), (1, 11, 1), (1, 12, 1), (1, 13, 1), (1, 14, 1),
    (1, 15, 1), (1, 16, 1), (1, 17, 1), (1, 18, 1), (1, 19, 1), (1, 20, 1), (1, 21, 1),
    (1, 22, 1), (1, 23, 1), (1, 24, 1), (1, 25, 1), (1, 26, 1), (1, 27, 1), (1, 28, 1);

-- The first user: "Správce Systému" (surname Správce, first name Systému), role
-- Administrátor, password "admin". PassHash = "admin".GetHashCode() as computed by Mono
-- (clsAppUser.GetHashOfString); other runtimes give another number.
INSERT INTO tblPerson (idPerson, BDate, BDateIsNotKnow, Sex, tmpName, Added) VALUES
    (1, NULL, 1, 2, 'Správce Systému', '2024-01-01 00:00:00');

INSERT INTO iNames (idNamesWord, xNamesWord, SavedAs) VALUES
    (1, 'Systému', 2),
    (2, 'Správce', 3);

INSERT INTO tblNameOfPersons (IDname, PersonIdx, xName, NameType) VALUES
    (1, 1, 1, 2),
    (2, 1, 2, 3);

INSERT INTO tblAssignedPersonsRoles (IDrole, PersonIdx, PersonRole, Period, Added) VALUES
    (1, 1, 6, 2, '2024-01-01 00:00:00');

INSERT INTO app_tblUsers (idUser, ParentPerson, UserTypeId, AssignedRoleOfUserId, Platnost, ParentEmployee, AutoLogged, PassHash, WinUsrName) VALUES
    (1, 1, 1, 1, 3, 0, 0, 66403596, '');

COMMIT;
