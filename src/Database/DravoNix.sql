CREATE TABLE tblReservationM (
ReservationMAutoID nvarchar(50) NOT NULL PRIMARY KEY,
PropertyID nvarchar(50),
ReservationTypeID int,
IsCheckedOut bit NOT NULL DEFAULT 0,
ReservationNumber nvarchar(20),
ReservationDateTime datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
UpadateDateTime datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
ContactManagerAutoID nvarchar(50),
MembershipNumber nvarchar(50),
GuestName nvarchar(100),
GuestAddress nvarchar(max),
City nvarchar(100),
ZipCode nvarchar(20),
MobileNumber nvarchar(50),
EMailAddress nvarchar(100),
BillingInstructionID int,
ReservationReferenceTypeID int,
ReservationReferenceAutoID nvarchar(50),
BookingConfirmationID nvarchar(50),
Narration nvarchar(max),
InvoiceNumber nvarchar(20),
InvoiceDateTime datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
BalanceAmount float NOT NULL DEFAULT 0,
CompanyAutoID nvarchar(50),
AuthenticationSignature nvarchar(100),
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE tblReservationD (
ReservationDAutoID nvarchar(50) NOT NULL PRIMARY KEY,
ReservationMAutoID nvarchar(50),
PropertyID nvarchar(50),
ReservationTypeID int,
RoomStatusID int,
GuestName nvarchar(100),
ArrivalDateTime datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
CheckInDateTime datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
CheckOutDateTime datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
RoomCategoryID int,
RoomTitle nvarchar(50),
Adults int,
Children int,
ApplicableTariff float,
ActualTariff float,
ExtraGuestTarrif float,
LuxaryTax float,
ServiceTax float,
ServiceCharge float,
DiscountPercentage float,
DiscountAmount float,
NetAmount float,
Narration nvarchar(max),
AuthenticationSignature nvarchar(100),
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE SL_BillingDetails (
BillingDetailsAutoID nvarchar(50) NOT NULL PRIMARY KEY,
TransactionNumber nvarchar(50),
TransactionDateTime datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
UpdateDateTime datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
ReferenceMAutoID nvarchar(50),
ReferenceDAutoID nvarchar(50),
TransactionReferenceAutoID nvarchar(50),
ServiceID int,
ServiceUnitPrice float,
ServiceApplicableCharges float,
VAT float,
ServiceTax float,
ServiceCharge float,
LuxaryTax float,
DiscountAmount float,
TransactionAmount float,
Narration nvarchar(max),
CompanyAutoID nvarchar(50),
LocationAutoID nvarchar(50),
AuthenticationSignature nvarchar(100),
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE tblGuestDetails (
GuestDetailsAutoID nvarchar(50) NOT NULL PRIMARY KEY,
ReservationMAutoID nvarchar(50),
RoomTitle nvarchar(50),
PropertyID nvarchar(50),
GuestName nvarchar(100),
GenderID int,
AgeTypeID int,
IDDocumentID int,
DocumentNumber nvarchar(50),
DateOfIssue datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
DateOfExpiry datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
Nationality nvarchar(50),
IssuedBy nvarchar(100),
Narration nvarchar(max),
AuthenticationSignature nvarchar(100),
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE tblRoomCategory (
RoomCategoryAutoID nvarchar(50) NOT NULL PRIMARY KEY,
PropertyID nvarchar(50),
RoomCategoryID int,
CategoryTitle nvarchar(100),
CategoryPrintTitle nvarchar(100),
TotalRooms int,
DefaultAdults int,
MaxAdults int,
DefaultChildren int,
MaxChildren int,
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE tblRooms (
RoomAutoID nvarchar(50) NOT NULL PRIMARY KEY,
PropertyID nvarchar(50),
RoomCategoryAutoID nvarchar(50),
RoomCategoryID int,
RoomTitle nvarchar(50),
IsHidden bit NOT NULL DEFAULT 0,
IsBlocked bit NOT NULL DEFAULT 0,
IsDirty bit NOT NULL DEFAULT 0,
CheckOutDateTime datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
CheckOutReferenceAutoID nvarchar(50),
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE tblTariff (
TariffAutoID nvarchar(50) NOT NULL PRIMARY KEY,
RoomCategoryAutoID nvarchar(50),
PropertyID nvarchar(50),
PriceListTitleID int,
RoomCategoryID int,
ActualTariff float,
SingleOccupancyTariff float,
AdditionalAdultTariff float,
AdditionalChildTariff float,
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE ST_PriceList (
PriceListAutoID nvarchar(50) NOT NULL PRIMARY KEY,
PriceListTitleID int,
PriceListTitle nvarchar(100),
ActivationDate datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
ExpiryDate datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
StartTime datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
EndTime datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
WeekDays nvarchar(7),
IsDefault bit NOT NULL DEFAULT 0,
IsForce bit NOT NULL DEFAULT 0,
IsPause bit NOT NULL DEFAULT 0,
IsSystemDefined bit NOT NULL DEFAULT 0,
CompanyAutoID nvarchar(50),
LocationAutoID nvarchar(50),
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE SL_Services (
ServiceAutoID nvarchar(50) NOT NULL PRIMARY KEY,
ServiceID int,
PropertyID nvarchar(50),
ServiceTitle nvarchar(100),
ServicePrintTitle nvarchar(100),
ServiceUnitPrice float,
VATPercentage float,
ServiceTaxPercentage float,
ServiceChargePercentage float,
LuxaryTaxPercentage float,
TransactionModeID int,
Narration nvarchar(max),
IsNarrationRequired bit NOT NULL DEFAULT 0,
IsAccommodation bit NOT NULL DEFAULT 0,
IsBlocked bit NOT NULL DEFAULT 0,
AuthenticationSignature nvarchar(100),
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE ST_Tax (
TaxAutoID nvarchar(50) NOT NULL PRIMARY KEY,
TaxID int,
TaxGroupID int,
TaxTitle nvarchar(100),
TaxValue float,
MinimumAmount float,
MaximumAmount float,
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE tblSettingsG (
SettingGAutoID nvarchar(50) NOT NULL PRIMARY KEY,
PropertyID nvarchar(50),
LastAuditDateTime datetime NOT NULL DEFAULT '1800-01-01 00:00:00',
NetAmountRoundTypeID int,
NetAmountRoundingDigits int,
TaxAmountRoundingDigits int,
VATOnDiscountedAmount bit NOT NULL DEFAULT 0,
LTOnDiscountedAmount bit NOT NULL DEFAULT 0,
STOnDiscountedAmount bit NOT NULL DEFAULT 0,
SCOnDiscountedAmount bit NOT NULL DEFAULT 0,
ApplyTaxesOnExtraGuest bit NOT NULL DEFAULT 0,
DefaultImagePath nvarchar(max),
OccupancySortByCategory bit NOT NULL DEFAULT 0,
Tolerance int,
Sound bit NOT NULL DEFAULT 0,
SMSMessageText nvarchar(max),
InvoiceFooter nvarchar(max),
GroupBillingDetails bit NOT NULL DEFAULT 0,
AddRoundingtoDiscount bit NOT NULL DEFAULT 0,
AddTentativeReservation bit NOT NULL DEFAULT 0,
ReservationChartModeID int,
RefreshRatesforExtendStay bit NOT NULL DEFAULT 0,
EarlyCheckInTolerance int,
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE tblProperty (
PropertyID nvarchar(50) NOT NULL PRIMARY KEY,
PropertyTitle nvarchar(100),
PrintTitle nvarchar(100),
PropertyAddress nvarchar(max),
City nvarchar(100),
Zipcode nvarchar(20),
Telephones nvarchar(100),
MobileNumber nvarchar(50),
EMail nvarchar(100),
WebsiteURL nvarchar(100),
ContactPerson nvarchar(100),
ContactPersonDesignation nvarchar(100),
ContactPersonPhone nvarchar(50),
ContactPersonEmail nvarchar(100),
VATNumber nvarchar(50),
LTNumber nvarchar(50),
SaleTaxNumber nvarchar(50),
STNumber nvarchar(50),
CentralSaleTaxNumber nvarchar(50),
LBTNumber nvarchar(50),
PAN nvarchar(50),
CompanyAutoID nvarchar(50),
AuthenticationSignature nvarchar(100),
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE ST_Prompts (
PromptSeparator int,
PromptValue int,
PromptTag nvarchar(100),
PromptPriority int,
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE ST_ContactManager (
ContactManagerAutoID nvarchar(50) NOT NULL PRIMARY KEY,
MembershipNumber nvarchar(50),
ContactTitle nvarchar(100),
ContactSubTypeID int,
DefaultDiscount float,
IsBlocked bit NOT NULL DEFAULT 0,
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE ST_AccountsM (
AccountsMAutoID nvarchar(50) NOT NULL PRIMARY KEY,
ReferenceAutoID nvarchar(50),
YearID nvarchar(20),
OpeningBalance float,
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE ST_AccountsD (
AccountsDAutoID nvarchar(50) NOT NULL PRIMARY KEY,
AccountsMAutoID nvarchar(50),
ReferenceKeyID nvarchar(50),
ContactManagerAutoID nvarchar(50),
VoucherTypeID int,
VoucherValue float,
VoucherDateTime datetime,
YearID nvarchar(20),
PayModeID int,
VoucherTagID int,
Narration nvarchar(max),
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE ST_Organization20 (
OrganizationAutoID nvarchar(50) NOT NULL PRIMARY KEY,
ParentAutoID nvarchar(50),
OrganizationCode int,
OrganizationLevelID int,
OrganizationTitle nvarchar(100),
OrganizationPrintTitle nvarchar(100),
OrganizationAddress nvarchar(max),
OrganizationCity nvarchar(100),
OrganizationZip nvarchar(20),
OrganizationPhones nvarchar(100),
OrganizationMobiles nvarchar(100),
OrganizationEmail nvarchar(100),
OrganizationEmailSettings nvarchar(max),
OrganizationFaxNumber nvarchar(50),
OrganizationMask nvarchar(50),
OrganizationSMSSettings nvarchar(max),
OrganizationWebSite nvarchar(100),
SinglePointContactName nvarchar(100),
SinglePointContactMobile nvarchar(50),
SinglePointContactEmail nvarchar(100),
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE ST_Users (
UserInfoAutoID nvarchar(50) NOT NULL PRIMARY KEY,
UserName nvarchar(50),
Password nvarchar(50),
UserTitle nvarchar(100),
LocationID nvarchar(50),
OrganizationID nvarchar(50),
IsAdmin bit NOT NULL DEFAULT 0,
IsSuperAdmin bit NOT NULL DEFAULT 0,
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE ST_UserRights (
UserInfoAutoID nvarchar(50),
AccessRightID int,
IsDeleted bit NOT NULL DEFAULT 0);

CREATE TABLE ST_SerialNos (
ApplicationAutoID nvarchar(50),
OrganizationID nvarchar(50),
LocationID nvarchar(50),
SerialKind int,
LastNumber int);

CREATE TABLE ST_AccessLog (
KeyID nvarchar(50),
UserInfoAutoID nvarchar(50),
AuthenticationSignature nvarchar(100),
AccessDateTime datetime);

CREATE TABLE ST_Notes (
KeyID nvarchar(50),
NoteText nvarchar(max),
UpdateDateTime datetime);

CREATE TABLE tblApplicationVersions (
ApplicationAutoID nvarchar(50),
Version nvarchar(50),
UpdateDateTime datetime);

INSERT INTO tblSettingsG (SettingGAutoID,PropertyID,LastAuditDateTime,NetAmountRoundTypeID,NetAmountRoundingDigits,TaxAmountRoundingDigits,VATOnDiscountedAmount,LTOnDiscountedAmount,STOnDiscountedAmount,SCOnDiscountedAmount,ApplyTaxesOnExtraGuest,DefaultImagePath,OccupancySortByCategory,Tolerance,Sound,SMSMessageText,InvoiceFooter,GroupBillingDetails,AddRoundingtoDiscount,AddTentativeReservation,ReservationChartModeID,RefreshRatesforExtendStay,EarlyCheckInTolerance,IsDeleted) VALUES
('6762b34f-4e26-4a8e-a032-35a1e58e1b1c','LOC-0001','2024-01-01 00:00:00',1,0,1,1,1,1,1,1,'',0,2,0,'Thank you for your reservation with Demo Hotel. We look forward to welcoming you.','Thank you for staying with us.',0,0,0,0,1,5,0);

INSERT INTO tblProperty (PropertyID,PropertyTitle,PrintTitle,PropertyAddress,City,Zipcode,Telephones,MobileNumber,EMail,WebsiteURL,ContactPerson,ContactPersonDesignation,ContactPersonPhone,ContactPersonEmail,VATNumber,LTNumber,SaleTaxNumber,STNumber,CentralSaleTaxNumber,LBTNumber,PAN,CompanyAutoID,AuthenticationSignature,IsDeleted) VALUES
('LOC-0001','Demo Hotel','DEMO HOTEL','12 Harbour Road<br>Marine Lines','Mumbai','400002','022-2200 0000','9800000000','desk@demohotel.example','www.demohotel.example','A. Manager','General Manager','9800000001','gm@demohotel.example','VAT-000001','LT-000001','SALE-000001','ST-000001','CST-000001','LBT-000001','AAAAA0000A','ORG-0001','',0);

INSERT INTO tblRoomCategory (RoomCategoryAutoID,PropertyID,RoomCategoryID,CategoryTitle,CategoryPrintTitle,TotalRooms,DefaultAdults,MaxAdults,DefaultChildren,MaxChildren,IsDeleted) VALUES
('6861072c-1e75-4a93-8661-abe05b1b90b4','LOC-0001',1,'Standard','STANDARD',5,2,3,0,1,0),
('8698e95f-b8d0-48ea-97da-1b729ffe1d99','LOC-0001',2,'Deluxe','DELUXE',5,2,3,0,2,0),
('caceb86f-95b6-46c5-b4ba-5acef0867ff7','LOC-0001',3,'Suite','SUITE',4,2,4,0,2,0);

INSERT INTO tblRooms (RoomAutoID,PropertyID,RoomCategoryAutoID,RoomCategoryID,RoomTitle,IsHidden,IsBlocked,IsDirty,CheckOutDateTime,CheckOutReferenceAutoID,IsDeleted) VALUES
('7a0071a9-3b4e-4972-8c21-aecb511609d7','LOC-0001','6861072c-1e75-4a93-8661-abe05b1b90b4',1,'101 STD',0,0,0,'1800-01-01 00:00:00',NULL,0),
('d264cddd-432a-4933-9f85-43633822dce7','LOC-0001','6861072c-1e75-4a93-8661-abe05b1b90b4',1,'102 STD',0,0,0,'1800-01-01 00:00:00',NULL,0),
('7b994e16-150e-4651-b8d9-6afd054b7eef','LOC-0001','6861072c-1e75-4a93-8661-abe05b1b90b4',1,'103 STD',0,0,0,'1800-01-01 00:00:00',NULL,0),
('0fcb44b3-fcba-4843-9238-0b6a8c10562b','LOC-0001','6861072c-1e75-4a93-8661-abe05b1b90b4',1,'104 STD',0,0,0,'1800-01-01 00:00:00',NULL,0),
('5004857e-61f3-45b5-8337-f2143e4f1740','LOC-0001','6861072c-1e75-4a93-8661-abe05b1b90b4',1,'105 STD',0,0,0,'1800-01-01 00:00:00',NULL,0),
('5679b215-bdf4-4b40-826b-3d8cc6487799','LOC-0001','8698e95f-b8d0-48ea-97da-1b729ffe1d99',2,'201 DLX',0,0,0,'1800-01-01 00:00:00',NULL,0),
('6409a0be-3336-439f-b5e5-e9a10f422b96','LOC-0001','8698e95f-b8d0-48ea-97da-1b729ffe1d99',2,'202 DLX',0,0,0,'1800-01-01 00:00:00',NULL,0),
('f2f5f933-1da2-4c2d-922c-55f70f49279a','LOC-0001','8698e95f-b8d0-48ea-97da-1b729ffe1d99',2,'203 DLX',0,0,0,'1800-01-01 00:00:00',NULL,0),
('77d5ebfa-2d70-47eb-ba95-89e6bc182f77','LOC-0001','8698e95f-b8d0-48ea-97da-1b729ffe1d99',2,'204 DLX',0,0,0,'1800-01-01 00:00:00',NULL,0),
('c3eba5d5-babe-4ec5-b089-24e99e0691b3','LOC-0001','8698e95f-b8d0-48ea-97da-1b729ffe1d99',2,'205 DLX',0,0,0,'1800-01-01 00:00:00',NULL,0),
('f76ff762-aff6-44d2-8ca1-5772111b8802','LOC-0001','caceb86f-95b6-46c5-b4ba-5acef0867ff7',3,'301 STE',0,0,0,'1800-01-01 00:00:00',NULL,0),
('93bce856-ca08-43dd-804f-d65ce1181284','LOC-0001','caceb86f-95b6-46c5-b4ba-5acef0867ff7',3,'302 STE',0,0,0,'1800-01-01 00:00:00',NULL,0),
('7ef992a8-3e47-4134-8a4b-cd42101034a8','LOC-0001','caceb86f-95b6-46c5-b4ba-5acef0867ff7',3,'303 STE',0,0,0,'1800-01-01 00:00:00',NULL,0),
('c83c5d24-2526-4511-ba7c-6010b9ae8a03','LOC-0001','caceb86f-95b6-46c5-b4ba-5acef0867ff7',3,'304 STE',0,0,0,'1800-01-01 00:00:00',NULL,0);

INSERT INTO ST_PriceList (PriceListAutoID,PriceListTitleID,PriceListTitle,ActivationDate,ExpiryDate,StartTime,EndTime,WeekDays,IsDefault,IsForce,IsPause,IsSystemDefined,CompanyAutoID,LocationAutoID,IsDeleted) VALUES
('d6a7b6c8-a2d2-466d-a760-ed2a37ffff52',1,'Default','2000-01-01 00:00:00','2050-12-31 00:00:00','2000-01-01 00:00:00','2000-01-01 23:59:00','1111111',1,0,0,1,'ORG-0001','LOC-0001',0);

INSERT INTO tblTariff (TariffAutoID,RoomCategoryAutoID,PropertyID,PriceListTitleID,RoomCategoryID,ActualTariff,SingleOccupancyTariff,AdditionalAdultTariff,AdditionalChildTariff,IsDeleted) VALUES
('5ac6ef52-70fb-42e8-98ea-eebd745da064','6861072c-1e75-4a93-8661-abe05b1b90b4','LOC-0001',1,1,2000,1800,500,250,0),
('2a79e68e-9142-4874-b3ae-1a625db1e199','8698e95f-b8d0-48ea-97da-1b729ffe1d99','LOC-0001',1,2,3000,2700,700,350,0),
('c8426514-595e-4078-8edc-a0f3a6427061','caceb86f-95b6-46c5-b4ba-5acef0867ff7','LOC-0001',1,3,5000,4500,1000,500,0);

INSERT INTO ST_Prompts (PromptSeparator,PromptValue,PromptTag,PromptPriority,IsDeleted) VALUES
(3001,0,'Tentative Reservation',1,0),
(3001,1,'Confirmed Reservation',2,0),
(3001,2,'Confirmed Waiting',3,0),
(3001,3,'Direct Check In',4,0),
(3001,4,'Check In From Reservation',5,0),
(3001,5,'No Show',6,0),
(3001,6,'Canceled',7,0),
(3001,7,'Rescheduled',8,0),
(3001,8,'Auto Expired',9,0),
(3001,10,'Canceled Against Room Upgrade',11,0),
(3002,0,'Standard',1,0),
(3002,1,'BTC Full',2,0),
(3002,2,'BTC Room Rent',3,0),
(3002,3,'Package',4,0),
(3002,4,'Complementary',5,0),
(3003,0,'Walk In Booking',1,0),
(3003,1,'Agent Booking',2,0),
(3003,2,'Online Booking',3,0),
(3003,3,'Online Agent Booking',4,0),
(3005,0,'PAN',1,0),
(3005,1,'Passport',2,0);

INSERT INTO ST_Tax (TaxAutoID,TaxID,TaxGroupID,TaxTitle,TaxValue,MinimumAmount,MaximumAmount,IsDeleted) VALUES
('11bbc7aa-88c2-4af3-b3b9-196352ee06fd',1,4,'Luxury Tax',10,0,0,0),
('84268cc8-f863-4145-9ad2-e05adb32f148',2,1,'Service Tax',5,0,0,0);

INSERT INTO SL_Services (ServiceAutoID,ServiceID,PropertyID,ServiceTitle,ServicePrintTitle,ServiceUnitPrice,VATPercentage,ServiceTaxPercentage,ServiceChargePercentage,LuxaryTaxPercentage,TransactionModeID,Narration,IsNarrationRequired,IsAccommodation,IsBlocked,AuthenticationSignature,IsDeleted) VALUES
('3f406ac5-0f94-4e6d-a9d3-4bcd79a24020',500,'LOC-0001','Extra Bed','EXTRA BED',500,0,5,0,10,0,'',0,1,0,'',0),
('3bb51aed-1c29-4abd-bb70-d9dd38f7053d',501,'LOC-0001','Restaurant','RESTAURANT',0,5,0,10,0,0,'',0,0,0,'',0),
('74e597a5-c503-44f2-9fdc-80c8099f6569',502,'LOC-0001','Laundry','LAUNDRY',150,0,5,0,0,0,'',0,0,0,'',0),
('ed167aa8-0159-455c-a920-bd1829087675',503,'LOC-0001','Allowance','ALLOWANCE',0,0,0,0,0,3,'',1,0,0,'',0);

INSERT INTO ST_ContactManager (ContactManagerAutoID,MembershipNumber,ContactTitle,ContactSubTypeID,DefaultDiscount,IsBlocked,IsDeleted) VALUES
('78149a02-fe86-4910-ba39-b4d7f781a349','M-0001','Acme Travels',1,10,0,0),
('3e108dd1-d542-4a1f-b33b-82db7842ae8c','M-0002','Globex Corporation',1,5,0,0),
('7f780056-b2cd-410d-b1ad-edbc5c915e93','M-0003','Ravi Kumar',1,0,0,0);

INSERT INTO ST_Users (UserInfoAutoID,UserName,Password,UserTitle,LocationID,OrganizationID,IsAdmin,IsSuperAdmin,IsDeleted) VALUES
('d5f66883-a4a3-41fd-affd-0cecc14c05c8','admin','admin','Administrator','LOC-0001','ORG-0001',1,1,0),
('715662cd-87f9-4290-a8ed-7ada559ebda1','desk','desk','Front Desk','LOC-0001','ORG-0001',0,0,0);

INSERT INTO ST_UserRights (UserInfoAutoID,AccessRightID,IsDeleted) VALUES
('d5f66883-a4a3-41fd-affd-0cecc14c05c8',1,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',2,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',3,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',4,0),
('d5f66883-a4a3-41fd-affd-0cecc14c05c8',5,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',6,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',7,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',8,0),
('d5f66883-a4a3-41fd-affd-0cecc14c05c8',9,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',10,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',11,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',12,0),
('d5f66883-a4a3-41fd-affd-0cecc14c05c8',13,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',14,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',15,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',16,0),
('d5f66883-a4a3-41fd-affd-0cecc14c05c8',17,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',18,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',19,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',20,0),
('d5f66883-a4a3-41fd-affd-0cecc14c05c8',21,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',22,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',23,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',24,0),
('d5f66883-a4a3-41fd-affd-0cecc14c05c8',25,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',26,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',27,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',28,0),
('d5f66883-a4a3-41fd-affd-0cecc14c05c8',29,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',30,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',31,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',32,0),
('d5f66883-a4a3-41fd-affd-0cecc14c05c8',33,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',34,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',35,0),('d5f66883-a4a3-41fd-affd-0cecc14c05c8',36,0),
('715662cd-87f9-4290-a8ed-7ada559ebda1',1,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',2,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',3,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',4,0),
('715662cd-87f9-4290-a8ed-7ada559ebda1',5,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',6,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',7,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',8,0),
('715662cd-87f9-4290-a8ed-7ada559ebda1',9,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',10,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',11,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',13,0),
('715662cd-87f9-4290-a8ed-7ada559ebda1',14,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',15,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',16,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',17,0),
('715662cd-87f9-4290-a8ed-7ada559ebda1',19,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',20,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',21,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',22,0),
('715662cd-87f9-4290-a8ed-7ada559ebda1',23,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',24,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',25,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',26,0),
('715662cd-87f9-4290-a8ed-7ada559ebda1',27,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',28,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',29,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',30,0),
('715662cd-87f9-4290-a8ed-7ada559ebda1',31,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',33,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',34,0),('715662cd-87f9-4290-a8ed-7ada559ebda1',35,0);
