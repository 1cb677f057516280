--#4 RESERVATION_RESERVATION_CHART_REPORT
SELECT tblReservationD.RoomCategoryID AS RoomCategoryID, CONVERT(varchar,tblReservationD.ArrivalDateTime,106) AS ReservationDate, tblReservationD.ReservationTypeID AS ReservationTypeID, COUNT(*) AS MyCount
FROM tblReservationD
WHERE tblReservationD.IsDeleted=0 AND tblReservationD.ArrivalDateTime BETWEEN 'varFromDate' AND 'varToDate' varCategoryID
GROUP BY tblReservationD.RoomCategoryID, CONVERT(varchar,tblReservationD.ArrivalDateTime,106), tblReservationD.ReservationTypeID

--#5 RESERVATION_GET_RESERVATION_CHART
SELECT tblReservationD.RoomCategoryID AS RoomCategoryID, CONVERT(varchar,tblReservationD.ArrivalDateTime,106) AS ReservationDate, tblReservationD.ReservationTypeID AS ReservationTypeID, COUNT(*) AS MyCount
FROM tblReservationD
WHERE tblReservationD.IsDeleted=0 AND tblReservationD.ArrivalDateTime BETWEEN 'varFromDate' AND 'varToDate' varCategoryID
GROUP BY tblReservationD.RoomCategoryID, CONVERT(varchar,tblReservationD.ArrivalDateTime,106), tblReservationD.ReservationTypeID

--#6 RESERVATION_GET_CATEGORY_WISE_RESERVATION_CHART
SELECT tblReservationD.RoomCategoryID AS RoomCategoryID, CONVERT(varchar,tblReservationD.ArrivalDateTime,106) AS ReservationDate, tblReservationD.ReservationTypeID AS ReservationTypeID, COUNT(*) AS MyCount
FROM tblReservationD
WHERE tblReservationD.IsDeleted=0 AND tblReservationD.ArrivalDateTime BETWEEN 'varFromDate' AND 'varToDate' varCategoryID
GROUP BY tblReservationD.RoomCategoryID, CONVERT(varchar,tblReservationD.ArrivalDateTime,106), tblReservationD.ReservationTypeID

--#7 SERVICES_SET_DATA_TO_GRID
SELECT ServiceAutoID, ServiceID, ServiceTitle, ServiceUnitPrice, TransactionModeID, IsDeleted
FROM SL_Services
WHERE PropertyID='varPropertyID' AND IsDeleted=0 AND ServiceTitle LIKE '%varSearch%'
ORDER BY ServiceTitle

--#8 SERVICES_EXCEL_SHEET
SELECT ServiceID AS [Service ID], ServiceTitle AS [Service Title], ServicePrintTitle AS [Print Title], ServiceUnitPrice AS [Unit Price], VATPercentage AS [VAT Percentage], ServiceTaxPercentage AS [Service Tax Percentage], ServiceChargePercentage AS [Service Charge Percentage], LuxaryTaxPercentage AS [Luxary Tax Percentage]
FROM SL_Services
WHERE PropertyID='varPropertyID' AND IsDeleted=0
ORDER BY ServiceID

--#10 RESERVATION_REPORT
SELECT tblReservationM.ReservationNumber AS [Reservation Number], tblReservationM.GuestName AS [Guest Name], tblReservationM.MobileNumber AS [Mobile Number], tblRoomCategory.CategoryTitle AS [Room Category], ST_Prompts.PromptTag AS [Reservation Type], COUNT(*) AS [Room Nights], MIN(tblReservationD.CheckInDateTime) AS Arrival, MAX(tblReservationD.CheckOutDateTime) AS Departure, SUM(tblReservationD.NetAmount) AS [Net Amount]
FROM tblReservationD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0
INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID AND tblRoomCategory.IsDeleted=0
LEFT JOIN ST_Prompts ON ST_Prompts.PromptSeparator=3001 AND ST_Prompts.PromptValue=tblReservationD.ReservationTypeID AND ST_Prompts.IsDeleted=0
WHERE tblReservationD.IsDeleted=0 AND tblReservationD.ArrivalDateTime BETWEEN 'varFromDate' AND 'varToDate' varRoomCategoryID varReservationTypeID
GROUP BY tblReservationM.ReservationNumber, tblReservationM.GuestName, tblReservationM.MobileNumber, tblRoomCategory.CategoryTitle, ST_Prompts.PromptTag
ORDER BY tblReservationM.ReservationNumber

--#12 CheckInLookup
SELECT tblReservationM.ReservationMAutoID AS ReservationMAutoID, tblReservationM.ReservationNumber AS ReservationNumber, tblReservationM.GuestName AS GuestName
FROM tblReservationM
INNER JOIN tblReservationD ON tblReservationD.ReservationMAutoID=tblReservationM.ReservationMAutoID AND tblReservationD.IsDeleted=0
WHERE tblReservationM.IsDeleted=0 AND tblReservationM.IsCheckedOut=0 AND tblReservationD.ReservationTypeID NOT IN (5,6,7,8,10) AND tblReservationD.CheckOutDateTime>='varDate'
GROUP BY tblReservationM.ReservationMAutoID, tblReservationM.ReservationNumber, tblReservationM.GuestName
ORDER BY tblReservationM.GuestName

--#13 GET_INVOICE_NUMBER
SELECT tblReservationM.InvoiceNumber AS InvoiceNumber, tblReservationM.ReservationDateTime AS ReservationDateTime, tblReservationM.InvoiceDateTime AS InvoiceDateTime, tblReservationM.GuestName AS GuestName, ISNULL(tblReservationM.GuestAddress,'') AS GuestAddress, tblReservationM.City AS City, tblReservationM.ZipCode AS ZipCode, MIN(tblReservationD.CheckInDateTime) AS Arrival, MAX(tblReservationD.CheckOutDateTime) AS Departure, ISNULL(ST_ContactManager.ContactTitle,'-') AS [Reference Name]
FROM tblReservationM
INNER JOIN tblReservationD ON tblReservationD.ReservationMAutoID=tblReservationM.ReservationMAutoID AND tblReservationD.IsDeleted=0 AND tblReservationD.ReservationTypeID NOT IN (5,6,7,8,10)
LEFT JOIN ST_ContactManager ON ST_ContactManager.ContactManagerAutoID=tblReservationM.ContactManagerAutoID AND ST_ContactManager.IsDeleted=0
WHERE tblReservationM.ReservationMAutoID='varReservationMAutoID' AND tblReservationM.IsDeleted=0
GROUP BY tblReservationM.InvoiceNumber, tblReservationM.ReservationDateTime, tblReservationM.InvoiceDateTime, tblReservationM.GuestName, tblReservationM.GuestAddress, tblReservationM.City, tblReservationM.ZipCode, ST_ContactManager.ContactTitle

--#14 GET_ROOM_TARIFF
SELECT tblReservationD.RoomTitle AS RoomTitle, tblRoomCategory.CategoryTitle AS CategoryTitle, COUNT(*) AS Nights, MIN(tblReservationD.ArrivalDateTime) AS ArrivalDateTime, SUM(tblReservationD.ApplicableTariff) AS Tariff, SUM(tblReservationD.ExtraGuestTarrif) AS ExtraGuestTarrif, SUM(tblReservationD.LuxaryTax) AS [Luxary Tax], SUM(tblReservationD.ServiceTax) AS [Service Tax], SUM(tblReservationD.DiscountAmount) AS [Discount Amount], SUM(tblReservationD.NetAmount) AS NetAmount
FROM tblReservationD
INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID AND tblRoomCategory.IsDeleted=0
WHERE varReservationMAutoID varReservationTypeID AND tblReservationD.IsDeleted=0
GROUP BY tblReservationD.RoomTitle, tblRoomCategory.CategoryTitle
ORDER BY tblReservationD.RoomTitle

--#15 BILLING_DETAILS_PRINT
SELECT SL_BillingDetails.TransactionDateTime AS TransactionDateTime, SL_Services.ServiceTitle AS Particulars, ISNULL(tblReservationD.RoomTitle,'') AS RoomTitle, SL_BillingDetails.ServiceApplicableCharges AS Amount, SL_BillingDetails.VAT AS VAT, SL_BillingDetails.ServiceTax AS [Service Tax], SL_BillingDetails.ServiceCharge AS [Service Charge], SL_BillingDetails.LuxaryTax AS [Luxary Tax], SL_BillingDetails.DiscountAmount AS Discount, SL_BillingDetails.TransactionAmount AS NetAmount
FROM SL_BillingDetails
INNER JOIN SL_Services ON SL_Services.ServiceID=SL_BillingDetails.ServiceID
LEFT JOIN tblReservationD ON tblReservationD.ReservationDAutoID=SL_BillingDetails.ReferenceDAutoID
WHERE varReferenceMAutoID varLocationAutoID AND SL_BillingDetails.IsDeleted=0
ORDER BY SL_BillingDetails.TransactionDateTime

--#16 GET_RESERVATION_M_SQL_ID
SELECT ReservationMAutoID, ReservationNumber, GuestName
FROM tblReservationM
WHERE PropertyID='varLocationID' AND IsDeleted=0
ORDER BY ReservationNumber DESC

--#17 GET_ALL_SERVICES_DETAILS
SELECT tblReservationM.ReservationMAutoID AS ReservationMAutoID, tblReservationM.ReservationNumber AS [Reservation Number], tblReservationM.GuestName AS [Guest Name], CONVERT(varchar,MIN(tblReservationD.CheckInDateTime),106) AS [Check In], CONVERT(varchar,MAX(tblReservationD.CheckOutDateTime),106) AS [Check Out], SUM(tblReservationD.ActualTariff+tblReservationD.ExtraGuestTarrif) AS [Gross Tariff], SUM(tblReservationD.ApplicableTariff+tblReservationD.ExtraGuestTarrif) AS Tariff, SUM(tblReservationD.DiscountAmount) AS Discount, SUM(tblReservationD.LuxaryTax) AS [Luxary Tax], SUM(tblReservationD.ServiceTax) AS [Service Tax], SUM(tblReservationD.ServiceCharge) AS [Service Charge], SUM(tblReservationD.NetAmount) AS [Total Amount], SUM(tblReservationD.NetAmount-tblReservationD.ApplicableTariff-tblReservationD.ExtraGuestTarrif-tblReservationD.LuxaryTax-tblReservationD.ServiceTax-tblReservationD.ServiceCharge+tblReservationD.DiscountAmount) AS [Rounding Difference]
FROM tblReservationD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0
WHERE tblReservationD.IsDeleted=0 AND tblReservationD.ReservationTypeID IN (3,4) AND tblReservationD.PropertyID='varPropertyID' AND tblReservationD.ArrivalDateTime BETWEEN 'varFromDate' AND 'varToDate'
GROUP BY tblReservationM.ReservationMAutoID, tblReservationM.ReservationNumber, tblReservationM.GuestName
ORDER BY MIN(tblReservationD.CheckInDateTime)

--#18 OCCUPANCY_SUMMARY
SELECT CONVERT(varchar,tblReservationD.ArrivalDateTime,106) AS [Date], tblReservationD.RoomCategoryID AS RoomCategoryID, tblRoomCategory.CategoryTitle AS [Room Category], tblRoomCategory.TotalRooms AS [Total Room], SUM(tblReservationD.Adults+tblReservationD.Children) AS [Guest Count], SUM(tblReservationD.ActualTariff) AS Budgeted, SUM(tblReservationD.ApplicableTariff-tblReservationD.DiscountAmount) AS Effective, SUM(tblReservationD.ExtraGuestTarrif) AS [Extra Charges], 0 AS [Occupied Room], 0 AS [New Check IN], 0 AS [Continued Room], 0 AS [Vacant Room], '' AS [Occupancy%], 0.0 AS Revenue, 0.0 AS Variation, 0.0 AS ARPP, 0.0 AS ARR
FROM tblReservationD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0
INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID AND tblRoomCategory.IsDeleted=0
WHERE tblReservationD.IsDeleted=0 AND tblReservationM.IsCheckedOut=1 AND tblReservationD.RoomTitle<>'-' AND tblReservationD.ReservationTypeID IN (varReservationTypeID) AND tblReservationD.ArrivalDateTime BETWEEN 'varFromDate' AND 'varToDate' varRoomCategoryID
GROUP BY CONVERT(varchar,tblReservationD.ArrivalDateTime,106), tblReservationD.RoomCategoryID, tblRoomCategory.CategoryTitle, tblRoomCategory.TotalRooms
ORDER BY MIN(tblReservationD.ArrivalDateTime), tblReservationD.RoomCategoryID

--#19 PAYMENT_DETAILS_PRINT_ROOMWISE
SELECT ST_AccountsD.VoucherDateTime AS VoucherDateTime, ST_AccountsD.PayModeID AS PayModeID, ST_AccountsD.VoucherTypeID AS VoucherTypeID, '' AS Payment, '' AS Account, ST_AccountsD.VoucherValue*(ST_AccountsD.VoucherTypeID%2) AS Credit, ST_AccountsD.VoucherValue*(1-ST_AccountsD.VoucherTypeID%2) AS Debit
FROM ST_AccountsM
INNER JOIN ST_AccountsD ON ST_AccountsD.AccountsMAutoID=ST_AccountsM.AccountsMAutoID AND ST_AccountsD.IsDeleted=0
WHERE varReferenceAutoID AND ST_AccountsM.IsDeleted=0
ORDER BY ST_AccountsD.VoucherDateTime

--#20 BILLING_DETAILS_GROUPED
SELECT ServiceID, ReferenceMAutoID, SUM(ServiceApplicableCharges) AS ServiceApplicableCharges, SUM(DiscountAmount) AS Discount, SUM(LuxaryTax) AS LuxaryTax, SUM(ServiceTax) AS ServiceTax, SUM(ServiceCharge) AS ServiceCharge, SUM(VAT) AS VAT, SUM(TransactionAmount) AS Total
FROM SL_BillingDetails
WHERE IsDeleted=0 AND LocationAutoID='varPropertyID' AND TransactionDateTime BETWEEN 'varFromDate' AND 'varToDate'
GROUP BY ServiceID, ReferenceMAutoID

--#22 DISCOUNT_REPORT
SELECT tblReservationM.GuestName AS [Guest Name], tblReservationM.ReservationNumber AS [Reservation Number], MIN(tblReservationD.CheckInDateTime) AS [Check In Date], MAX(tblReservationD.CheckOutDateTime) AS [Check Out Date], SUM(tblReservationD.ApplicableTariff) AS [Applicable Tariff], SUM(tblReservationD.LuxaryTax) AS [Luxary Tax], SUM(tblReservationD.ServiceTax) AS [Service Tax], SUM(tblReservationD.ExtraGuestTarrif) AS [Extra Guest Tariff], SUM(tblReservationD.ApplicableTariff+tblReservationD.ExtraGuestTarrif-tblReservationD.DiscountAmount) AS [Effective Tariff], SUM(tblReservationD.DiscountAmount) AS Discount, SUM(tblReservationD.NetAmount) AS [Net Amount]
FROM tblReservationD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0
WHERE tblReservationD.IsDeleted=0 AND tblReservationD.ReservationTypeID IN (varReservationType) AND tblReservationD.ArrivalDateTime BETWEEN 'varFromDate' AND 'varToDate'
GROUP BY tblReservationM.ReservationMAutoID, tblReservationM.GuestName, tblReservationM.ReservationNumber
HAVING SUM(tblReservationD.DiscountAmount)<>0
ORDER BY MIN(tblReservationD.CheckInDateTime)

--#24 CHECKOUT_LOOKUP
SELECT tblReservationM.ReservationMAutoID AS ReservationMAutoID, tblReservationM.ReservationNumber AS ReservationNumber, tblReservationM.ReservationDateTime AS ReservationDateTime, tblReservationD.RoomCategoryID AS RoomCategoryID, tblReservationD.RoomTitle AS [Room Title], tblRoomCategory.CategoryTitle AS [Category Title], MAX(tblReservationD.CheckOutDateTime) AS [Check Out Date], tblReservationM.GuestName AS [Guest Name], tblReservationM.BalanceAmount AS [Balance Amount], ISNULL(ST_ContactManager.ContactTitle,'-') AS Reference, tblReservationM.IsCheckedOut AS IsCheckedOut
FROM tblReservationD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0
INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID AND tblRoomCategory.IsDeleted=0
LEFT JOIN ST_ContactManager ON ST_ContactManager.ContactManagerAutoID=tblReservationM.ContactManagerAutoID AND ST_ContactManager.IsDeleted=0
WHERE tblReservationD.IsDeleted=0 AND tblReservationD.RoomStatusID=5
GROUP BY tblReservationM.ReservationMAutoID, tblReservationM.ReservationNumber, tblReservationM.ReservationDateTime, tblReservationD.RoomCategoryID, tblReservationD.RoomTitle, tblRoomCategory.CategoryTitle, tblReservationM.GuestName, tblReservationM.BalanceAmount, ST_ContactManager.ContactTitle, tblReservationM.IsCheckedOut
ORDER BY [Check Out Date] DESC

--#28 GET_OCCUPENCY_DETAILS
SELECT tblReservationD.RoomTitle AS RoomTitle, tblReservationD.GuestName AS GuestName, tblReservationM.MobileNumber AS GuestDetails, MIN(tblReservationD.CheckInDateTime) AS Arrival, MAX(tblReservationD.CheckOutDateTime) AS Departure, MAX(tblReservationD.Adults) AS Adults, MAX(tblReservationD.Children) AS Children, MAX(tblReservationD.ApplicableTariff) AS Tariff, ISNULL(ST_ContactManager.ContactTitle,'') AS ReferenceName, MAX(tblReservationD.ExtraGuestTarrif) AS ExtraGuestTarrif, MAX(tblReservationD.ServiceTax) AS ServiceTax, MAX(tblReservationD.LuxaryTax) AS LuxaryTax, MAX(tblReservationD.NetAmount) AS NetAmount
FROM tblReservationD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0
LEFT JOIN ST_ContactManager ON ST_ContactManager.ContactManagerAutoID=tblReservationM.ContactManagerAutoID AND ST_ContactManager.IsDeleted=0
WHERE varDateDiff AND tblReservationD.IsDeleted=0 AND tblReservationD.ReservationTypeID NOT IN (5,6,7,8,10) AND tblReservationD.RoomStatusID<>5 AND tblReservationD.RoomTitle<>'-'
GROUP BY tblReservationD.RoomTitle, tblReservationD.GuestName, tblReservationM.MobileNumber, ST_ContactManager.ContactTitle

--#29 GET_ALL_ROOM_TITLES
SELECT tblRooms.RoomTitle AS RoomTitle, tblRooms.RoomCategoryID AS RoomCategoryID, tblRoomCategory.CategoryTitle AS CategoryTitle, '' AS GuestName, '' AS GuestDetails, '' AS Arrival, '' AS Departure, 0 AS Adults, 0 AS Children, 0.0 AS Tariff, 0.0 AS ExtraGuestTarrif, 0.0 AS ServiceTax, 0.0 AS LuxaryTax, 0.0 AS NetAmount, '' AS ReferanceName
FROM tblRooms
INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblRooms.RoomCategoryID AND tblRoomCategory.IsDeleted=0
WHERE tblRooms.IsDeleted=0 AND tblRooms.IsHidden=0
ORDER BY tblRooms.RoomCategoryID, tblRooms.RoomTitle

--#30 GET_RESERVATION_CANCEL
SELECT tblReservationM.ReservationNumber AS [Reservation Number], tblReservationM.GuestName AS [Guest Name], tblRoomCategory.CategoryTitle AS [Room Category], COUNT(*) AS [Room Nights], MIN(tblReservationD.CheckInDateTime) AS [Check In], MAX(tblReservationD.CheckOutDateTime) AS [Check Out], SUM(tblReservationD.NetAmount) AS [Net Amount], ISNULL(tblReservationM.Narration,'') AS Narration
FROM tblReservationD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0
INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID AND tblRoomCategory.IsDeleted=0
WHERE varCancleReserationType varReservationType varDate AND tblReservationD.PropertyID='varLocation' AND tblReservationD.IsDeleted=0 varRoomCategory
GROUP BY tblReservationM.ReservationNumber, tblReservationM.GuestName, tblRoomCategory.CategoryTitle, tblReservationM.Narration
ORDER BY tblReservationM.ReservationNumber

--#31 COLLECTION_REPORT_RESERVATIONS
SELECT ReservationMAutoID, CONVERT(varchar,InvoiceDateTime,106) AS [Invoice Date], InvoiceNumber AS [Invoice Number], GuestName AS [Guest Name], 0.0 AS Cash, 0.0 AS [Credit Card], 0.0 AS Bank, 0.0 AS Transfer, 0.0 AS BTC, 0.0 AS [Credit Card Online], 0.0 AS Credit, 0.0 AS [Full], 0.0 AS Part, 0.0 AS Advance, 0.0 AS [Total Amount]
FROM tblReservationM
WHERE IsDeleted=0 AND IsCheckedOut=1 AND InvoiceDateTime BETWEEN 'varFromDate' AND 'varToDate'
ORDER BY InvoiceDateTime

--#32 COLLECTION_REPORT_PAYMENTS
SELECT ReferenceKeyID, VoucherTypeID, PayModeID, VoucherTagID, VoucherValue
FROM ST_AccountsD
WHERE IsDeleted=0 AND ReferenceKeyID IN (varReservartionMAutoID)

--#34 ROOM_SERVICES_DETAILS
SELECT SL_BillingDetails.ReferenceMAutoID AS ReferenceMAutoID, SL_BillingDetails.TransactionDateTime AS [Date], tblReservationM.ReservationNumber AS [Reservation Number], tblReservationM.GuestName AS [Guest Name], SL_Services.ServiceTitle AS Services, SL_BillingDetails.ServiceApplicableCharges AS [Applicable Charges], SL_BillingDetails.VAT AS VAT, SL_BillingDetails.ServiceTax AS [Service Tax], SL_BillingDetails.ServiceCharge AS [Service Charge], SL_BillingDetails.LuxaryTax AS [Luxary Tax], SL_BillingDetails.DiscountAmount AS Discount, SL_BillingDetails.TransactionAmount AS [Net Amount]
FROM SL_BillingDetails
INNER JOIN SL_Services ON SL_Services.ServiceID=SL_BillingDetails.ServiceID
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=SL_BillingDetails.ReferenceMAutoID
WHERE SL_BillingDetails.IsDeleted=0 AND SL_BillingDetails.LocationAutoID='varPropertyID' AND SL_BillingDetails.TransactionDateTime BETWEEN 'varFromDate' AND 'varToDate'
ORDER BY SL_BillingDetails.TransactionDateTime

--#35 ASSIGN_ROOM_TODAYS_RESERVATION
SELECT tblReservationD.ReservationDAutoID AS ReservationDAutoID, tblReservationD.ReservationMAutoID AS ReservationMAutoID, tblReservationM.ReservationNumber AS ReservationNumber, tblReservationD.GuestName AS GuestName, tblReservationD.RoomCategoryID AS RoomCategoryID, tblRoomCategory.CategoryTitle AS CategoryTitle, tblReservationD.RoomTitle AS RoomTitle, tblReservationD.ReservationTypeID AS ReservationTypeID, tblReservationD.ArrivalDateTime AS ArrivalDateTime, tblReservationD.CheckInDateTime AS CheckInDateTime, tblReservationD.CheckOutDateTime AS CheckOutDateTime, '' AS Stay
FROM tblReservationD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0
INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID AND tblRoomCategory.IsDeleted=0
WHERE tblReservationD.IsDeleted=0 AND DATEDIFF(d,tblReservationD.ArrivalDateTime,varTodaysDate)=0 AND tblReservationD.RoomStatusID IN (varRoomStatusID) AND tblReservationD.ReservationTypeID IN (varReservationTypeID)
ORDER BY tblReservationM.ReservationNumber, tblReservationD.RoomCategoryID, tblReservationD.RoomTitle

--#36 SERVICES
SELECT ServiceID, ServiceTitle
FROM SL_Services
WHERE PropertyID='varPropertyID' AND IsDeleted=0
ORDER BY ServiceID

--#37 BILLING_DETAILS_GET_RESERVATION_ROOM
SELECT MIN(ReservationDAutoID) AS ReservationDAutoID, RoomTitle, CheckInDateTime
FROM tblReservationD
WHERE ReservationMAutoID='varReservationMAutoID' AND IsDeleted=0 AND RoomTitle<>'-' AND ReservationTypeID IN (varReservationTypeID) AND RoomStatusID IN (varRoomStatusID,5)
GROUP BY RoomTitle, CheckInDateTime
ORDER BY RoomTitle

--#38 ROOM_ASSIGNMENT
SELECT ReservationDAutoID, ArrivalDateTime
FROM tblReservationD
WHERE ReservationMAutoID='varReservationMAutoID' AND RoomCategoryID=varRoomCategorID AND ReservationTypeID=varReservationTypeID AND ReservationDAutoID<>'varReservationDAutoID' AND RoomTitle='-' AND IsDeleted=0
ORDER BY ArrivalDateTime

--#39 RESERVATION_LOOK_UP
SELECT tblReservationM.ReservationMAutoID AS ReservationMAutoID, tblReservationM.ReservationNumber AS ReservationNumber, tblReservationM.GuestName AS [Booking Name], tblRoomCategory.CategoryTitle AS [Room Category], COUNT(*)/(DATEDIFF(d,MIN(tblReservationD.ArrivalDateTime),MAX(tblReservationD.ArrivalDateTime))+1) AS Rooms, MIN(tblReservationD.CheckInDateTime) AS [Arrival Time], MAX(tblReservationD.CheckOutDateTime) AS [Departure Time], ST_Prompts.PromptTag AS Status, ISNULL(ST_ContactManager.ContactTitle,'') AS Company, tblReservationM.BalanceAmount AS Balance, tblReservationD.ReservationTypeID AS ReservationTypeID, tblReservationD.RoomStatusID AS RoomStatusID
FROM tblReservationD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0
INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID AND tblRoomCategory.IsDeleted=0
LEFT JOIN ST_Prompts ON ST_Prompts.PromptSeparator=varPromptSaperator AND ST_Prompts.PromptValue=tblReservationD.ReservationTypeID AND ST_Prompts.IsDeleted=0
LEFT JOIN ST_ContactManager ON ST_ContactManager.ContactManagerAutoID=tblReservationM.ContactManagerAutoID AND ST_ContactManager.IsDeleted=0
WHERE tblReservationD.IsDeleted=0 AND (tblReservationM.GuestName LIKE '%varSearch%' OR tblReservationM.ReservationNumber LIKE '%varSearch%') varDate varReservationExpired varCanceledReservationTypeID varRoomCategoryID
GROUP BY tblReservationM.ReservationMAutoID, tblReservationM.ReservationNumber, tblReservationM.GuestName, tblRoomCategory.CategoryTitle, ST_Prompts.PromptTag, ST_ContactManager.ContactTitle, tblReservationM.BalanceAmount, tblReservationD.ReservationTypeID, tblReservationD.RoomStatusID
ORDER BY [Booking Name], [Arrival Time] DESC

--#40 GET_CHEK_IN_REPORT
SELECT ST_Prompts.PromptTag AS Status, tblReservationM.ReservationNumber AS [Reservation Number], tblReservationM.GuestName AS [Guest Name], tblRoomCategory.CategoryTitle AS [Room Category], tblReservationD.RoomTitle AS [Room Title], MIN(tblReservationD.CheckInDateTime) AS [Check In], MAX(tblReservationD.CheckOutDateTime) AS [Check Out], SUM(tblReservationD.ActualTariff) AS [Actual Tariff], SUM(tblReservationD.ApplicableTariff) AS [Applicable Tariff], SUM(tblReservationD.ExtraGuestTarrif) AS [Additional Tariff], SUM(tblReservationD.LuxaryTax) AS [Luxary Tax], SUM(tblReservationD.ServiceTax) AS [Service Tax], SUM(tblReservationD.DiscountAmount) AS Discount, SUM(tblReservationD.NetAmount) AS [Net Amount]
FROM tblReservationD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0
INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID AND tblRoomCategory.IsDeleted=0
LEFT JOIN ST_Prompts ON ST_Prompts.PromptSeparator=3001 AND ST_Prompts.PromptValue=tblReservationD.ReservationTypeID AND ST_Prompts.IsDeleted=0
WHERE tblReservationD.IsDeleted=0 AND tblReservationD.ReservationTypeID IN (varReservationTypeID) AND tblReservationD.CheckInDateTime BETWEEN 'varFromDate' AND 'varToDate' AND tblReservationD.PropertyID='varPropertyID' varRoomCategoryID
GROUP BY ST_Prompts.PromptTag, tblReservationM.ReservationNumber, tblReservationM.GuestName, tblRoomCategory.CategoryTitle, tblReservationD.RoomTitle
ORDER BY MIN(tblReservationD.CheckInDateTime), tblReservationD.RoomTitle

--#41 BILLING_DETAILS_GET_BILLING_DETAILS
SELECT SL_BillingDetails.BillingDetailsAutoID AS BillingDetailsAutoID, SL_BillingDetails.TransactionNumber AS TransactionNumber, SL_BillingDetails.TransactionDateTime AS TransactionDateTime, SL_BillingDetails.UpdateDateTime AS UpdateDateTime, SL_BillingDetails.ReferenceMAutoID AS ReferenceMAutoID, SL_BillingDetails.ReferenceDAutoID AS ReferenceDAutoID, SL_BillingDetails.TransactionReferenceAutoID AS TransactionReferenceAutoID, SL_Services.ServiceTitle AS ServiceTitle, ISNULL(tblReservationD.RoomTitle,'') AS RoomTitle, '' AS Particular, SL_BillingDetails.ServiceApplicableCharges AS ServiceApplicableCharges, SL_BillingDetails.VAT AS VAT, SL_BillingDetails.ServiceTax AS ServiceTax, SL_BillingDetails.ServiceCharge AS ServiceCharge, SL_BillingDetails.LuxaryTax AS LuxaryTax, SL_BillingDetails.DiscountAmount AS DiscountAmount, SL_BillingDetails.TransactionAmount AS TransactionAmount, SL_BillingDetails.Narration AS Narration
FROM SL_BillingDetails
INNER JOIN SL_Services ON SL_Services.ServiceID=SL_BillingDetails.ServiceID
LEFT JOIN tblReservationD ON tblReservationD.ReservationDAutoID=SL_BillingDetails.ReferenceDAutoID
WHERE SL_BillingDetails.ReferenceMAutoID='varReservationMAutoID' AND SL_BillingDetails.LocationAutoID='varLocationID' AND SL_BillingDetails.IsDeleted=0
ORDER BY SL_BillingDetails.TransactionDateTime

--#42 GET_CHECK_OUT_REPORT
SELECT tblReservationM.ReservationNumber AS [Reservation Number], tblReservationM.GuestName AS [Guest Name], tblRoomCategory.CategoryTitle AS [Room Category], tblReservationD.RoomTitle AS [Room Title], MIN(tblReservationD.CheckInDateTime) AS [Check In], MAX(tblReservationD.CheckOutDateTime) AS [Check Out], SUM(tblReservationD.ActualTariff) AS [Actual Tariff], SUM(tblReservationD.ApplicableTariff) AS [Applicable Tariff], SUM(tblReservationD.ExtraGuestTarrif) AS [Additional Tariff], SUM(tblReservationD.LuxaryTax) AS [Luxary Tax], SUM(tblReservationD.ServiceTax) AS [Service Tax], SUM(tblReservationD.DiscountAmount) AS Discount, SUM(tblReservationD.NetAmount) AS [Net Amount]
FROM tblReservationD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0
INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID AND tblRoomCategory.IsDeleted=0
WHERE tblReservationD.IsDeleted=0 AND tblReservationD.ReservationTypeID IN (varReservationTypeID) AND tblReservationD.CheckOutDateTime BETWEEN 'varFromDate' AND 'varToDate' AND tblReservationD.PropertyID='varPropertyID' varRoomCategoryID
GROUP BY tblReservationM.ReservationNumber, tblReservationM.GuestName, tblRoomCategory.CategoryTitle, tblReservationD.RoomTitle
ORDER BY MAX(tblReservationD.CheckOutDateTime), tblReservationD.RoomTitle

--#43 RESERVATION_REPORTS_ROOM_CATEGORY
SELECT tblRoomCategory.CategoryTitle AS CategoryTitle, tblRoomCategory.RoomCategoryID AS RoomCategoryID
FROM tblRoomCategory
INNER JOIN tblReservationD ON tblReservationD.RoomCategoryID=tblRoomCategory.RoomCategoryID AND tblReservationD.IsDeleted=0
WHERE tblRoomCategory.IsDeleted=0 AND tblReservationD.ArrivalDateTime BETWEEN 'varFromDate' AND 'varToDate'
GROUP BY tblRoomCategory.CategoryTitle, tblRoomCategory.RoomCategoryID
ORDER BY tblRoomCategory.RoomCategoryID

--#44 RESERVATION_REPORTS_RESERVATION_TYPES
SELECT ST_Prompts.PromptTag AS ReservationTypeTitle, tblReservationD.ReservationTypeID AS ReservationTypeID
FROM tblReservationD
INNER JOIN ST_Prompts ON ST_Prompts.PromptSeparator=varPromptSeparator AND ST_Prompts.PromptValue=tblReservationD.ReservationTypeID AND ST_Prompts.IsDeleted=0
WHERE tblReservationD.IsDeleted=0 AND tblReservationD.ArrivalDateTime BETWEEN 'varFromDate' AND 'varToDate'
GROUP BY ST_Prompts.PromptTag, tblReservationD.ReservationTypeID
ORDER BY tblReservationD.ReservationTypeID

--#45 BILLING_DETAILS_GET_GUEST_BILLING_DETAILS
SELECT SL_BillingDetails.TransactionDateTime AS TransactionDateTime, CONVERT(varchar,SL_BillingDetails.TransactionDateTime,106) AS [Date], SL_BillingDetails.TransactionNumber AS [Transaction Number], ISNULL(tblReservationD.RoomTitle,'') AS Room, SL_Services.ServiceTitle AS Particulars, SL_BillingDetails.ServiceApplicableCharges AS [Applicable Charges], SL_BillingDetails.VAT AS VAT, SL_BillingDetails.ServiceTax AS [Service Tax], SL_BillingDetails.ServiceCharge AS [Service Charge], SL_BillingDetails.LuxaryTax AS [Luxary Tax], SL_BillingDetails.DiscountAmount AS Discount, SL_BillingDetails.TransactionAmount AS Amount, SL_BillingDetails.Narration AS Narration
FROM SL_BillingDetails
INNER JOIN SL_Services ON SL_Services.ServiceID=SL_BillingDetails.ServiceID
LEFT JOIN tblReservationD ON tblReservationD.ReservationDAutoID=SL_BillingDetails.ReferenceDAutoID
WHERE SL_BillingDetails.ReferenceMAutoID='varReservationMAutoID' AND SL_BillingDetails.LocationAutoID='varLocationID' AND SL_BillingDetails.IsDeleted=0
ORDER BY SL_BillingDetails.TransactionDateTime

--#46 CHECK_OUT_LOAD_OCCUPIED_ROOMS
SELECT 'FALSE' AS RoomStatus, RoomTitle, RoomCategoryID, MAX(ArrivalDateTime) AS ArrivalDateTime, ReservationMAutoID
FROM tblReservationD
WHERE ReservationMAutoID='varReservationMAutoID' AND RoomStatusID=varRoomStatusID AND IsDeleted=0
GROUP BY RoomTitle, RoomCategoryID, ReservationMAutoID
ORDER BY RoomTitle

--#47 CHECK_OUT_LOAD_GUEST_DETAILS
SELECT GuestName, ReservationDateTime, IsCheckedOut, InvoiceNumber, BillingInstructionID
FROM tblReservationM
WHERE ReservationMAutoID='varReservationMAutoID' AND IsDeleted=0

--#48 CHECK_OUT_LOAD_BILLING_AMOUNT
SELECT ISNULL(SUM(TransactionAmount),0) AS TransactionAmount
FROM SL_BillingDetails
WHERE ReferenceMAutoID='varReservationMAutoID' AND IsDeleted=0

--#49 CHECK_OUT_LOAD_ACCOMODATION_AMOUNT
SELECT ISNULL(SUM(NetAmount),0) AS NetAmount
FROM tblReservationD
WHERE ReservationMAutoID='varReservationMAutoID' AND IsDeleted=0 AND ReservationTypeID NOT IN (varReservationTypeID)

--#50 CANCELLED_CHECK_OUT_REPORT
SELECT tblReservationM.ReservationNumber AS [Reservation Number], tblReservationM.GuestName AS [Guest Name], tblRoomCategory.CategoryTitle AS [Room Category], tblReservationD.RoomTitle AS [Room Title], COUNT(*) AS [Room Nights], MIN(tblReservationD.CheckInDateTime) AS [Check In], MAX(tblReservationD.CheckOutDateTime) AS [Check Out], SUM(tblReservationD.NetAmount) AS [Net Amount]
FROM tblReservationD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0
INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID AND tblRoomCategory.IsDeleted=0
WHERE varDate varRoomStatusID varIsDeleted AND tblReservationD.PropertyID='varLocation' varRoomCategory
GROUP BY tblReservationM.ReservationNumber, tblReservationM.GuestName, tblRoomCategory.CategoryTitle, tblReservationD.RoomTitle
ORDER BY tblReservationM.ReservationNumber

--#51 SALE_SUMMARY
SELECT CONVERT(varchar,tblReservationM.InvoiceDateTime,106) AS [Invoice Date], ISNULL(ST_Prompts.PromptTag,'') AS [Billing Mode], SUM(tblReservationD.ApplicableTariff) AS Tariff, SUM(tblReservationD.ExtraGuestTarrif) AS [Extra Tarrif], SUM(tblReservationD.ServiceTax) AS [Service Tax], SUM(tblReservationD.LuxaryTax) AS [Luxary Tax], SUM(tblReservationD.ServiceCharge) AS [Service Charge], SUM(tblReservationD.DiscountAmount) AS Discount, SUM(tblReservationD.ApplicableTariff+tblReservationD.ExtraGuestTarrif-tblReservationD.DiscountAmount) AS [Effective Tariff], SUM(tblReservationD.NetAmount) AS [Total Amount], 0.0 AS Refund, SUM(tblReservationD.NetAmount) AS [Gross Amount]
FROM tblReservationD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0
LEFT JOIN ST_Prompts ON ST_Prompts.PromptSeparator=3002 AND ST_Prompts.PromptValue=tblReservationM.BillingInstructionID AND ST_Prompts.IsDeleted=0
WHERE tblReservationD.IsDeleted=0 AND tblReservationM.IsCheckedOut=1 AND tblReservationD.ReservationTypeID IN (3,4) AND tblReservationD.PropertyID='varPropertyID' AND tblReservationM.InvoiceDateTime BETWEEN 'varFromDate' AND 'varToDate' varRoomCategoryID
GROUP BY CONVERT(varchar,tblReservationM.InvoiceDateTime,106), ST_Prompts.PromptTag
ORDER BY MIN(tblReservationM.InvoiceDateTime), ST_Prompts.PromptTag

--#53 GetYTD
SELECT COUNT(*) AS [COUNT], ISNULL(SUM(Adults),0) AS Adults, ISNULL(SUM(Children),0) AS Children, ISNULL(SUM(NetAmount),0) AS REVENUE, ISNULL(SUM(NetAmount)/SUM(Adults+Children),0) AS ARPP, ISNULL(SUM(Adults+Children)*1.0/COUNT(*),0) AS APP
FROM tblReservationD
WHERE IsDeleted=0 AND RoomStatusID IN (varRoomStatus) AND ReservationTypeID IN (varReservationType) AND varCheckInDateTime

--#54 AGING_REPORT
SELECT ReservationMAutoID, InvoiceNumber AS [Invoice Number], GuestName AS [Guest Name], ISNULL(ST_Prompts.PromptTag,'') AS Billing, '' AS [Check In Date], '' AS [Check Out Date], DATEDIFF(d,InvoiceDateTime,GETDATE()) AS [Days], 0.0 AS [Net Amount], 0.0 AS [Billing Amount], BalanceAmount AS [Balance Amount]
FROM tblReservationM
LEFT JOIN ST_Prompts ON ST_Prompts.PromptSeparator=3002 AND ST_Prompts.PromptValue=tblReservationM.BillingInstructionID AND ST_Prompts.IsDeleted=0
WHERE tblReservationM.IsDeleted=0 AND IsCheckedOut=1 AND BalanceAmount<>0 AND ReservationTypeID IN (varReservationTypeID) AND InvoiceDateTime BETWEEN 'varFromDate' AND 'varToDate'
ORDER BY InvoiceDateTime

--#55 GET_GUEST_REGISTRATION_RECORD_PRINT
SELECT tblReservationM.ReservationMAutoID AS ReservationMAutoID, tblReservationM.ReservationNumber AS ReservationNumber, tblReservationM.ReservationDateTime AS ReservationDateTime, tblReservationM.GuestName AS GuestName, tblReservationM.GuestAddress AS GuestAddress, tblReservationM.City AS City, tblReservationM.ZipCode AS ZipCode, tblReservationM.MobileNumber AS MobileNumber, tblReservationD.CheckInDateTime AS ArrivalDateTime, tblReservationD.CheckOutDateTime AS ExpectedDeparture, tblRoomCategory.CategoryTitle AS RoomCategory, tblReservationD.RoomTitle AS RoomTitle, tblReservationD.Adults AS Adults, tblReservationD.Children AS Children, tblReservationD.ApplicableTariff AS ApplicableTariff, tblReservationD.ExtraGuestTarrif AS ExtraGuestTarrif, tblReservationD.DiscountAmount AS DiscountAmount, tblReservationD.LuxaryTax+tblReservationD.ServiceTax+tblReservationD.ServiceCharge AS Taxes
FROM tblReservationD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0
INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID AND tblRoomCategory.IsDeleted=0
WHERE tblReservationD.ReservationDAutoID='varReservationDAutoID' AND tblReservationD.PropertyID='varPropertyID' AND tblReservationD.IsDeleted=0

--#56 GET_CHECKIN_SLIP
SELECT tblReservationM.ReservationNumber AS ReservationNumber, tblReservationM.GuestName AS GuestName, tblReservationM.GuestAddress AS GuestAddress, tblReservationM.City AS City, tblReservationM.ZipCode AS ZipCode, tblReservationM.ReservationDateTime AS ReservationDateTime, ISNULL(ST_Prompts.PromptTag,'') AS BillingInstruction, ISNULL(ST_ContactManager.DefaultDiscount,0) AS DefaultDiscount, ISNULL(ST_ContactManager.ContactTitle,'') AS Reference, tblReservationM.Narration AS Narration
FROM tblReservationM
LEFT JOIN ST_Prompts ON ST_Prompts.PromptSeparator=varBillingInstructionIDPromptSeparator AND ST_Prompts.PromptValue=tblReservationM.BillingInstructionID AND ST_Prompts.IsDeleted=0
LEFT JOIN ST_ContactManager ON ST_ContactManager.ContactManagerAutoID=tblReservationM.ContactManagerAutoID AND ST_ContactManager.IsDeleted=0
WHERE tblReservationM.ReservationMAutoID='varReservationMAutoID' AND tblReservationM.PropertyID='varPropertyID' AND tblReservationM.IsDeleted=0

--#57 GET_CHECKIN_SLIP_BILLING_DETAILS
SELECT tblReservationD.RoomTitle AS RoomTitle, tblRoomCategory.CategoryTitle AS CategoryTitle, COUNT(*) AS Nights, SUM(tblReservationD.ApplicableTariff+tblReservationD.ExtraGuestTarrif) AS Tarrif, SUM(tblReservationD.LuxaryTax+tblReservationD.ServiceTax+tblReservationD.ServiceCharge) AS Taxes, SUM(tblReservationD.DiscountAmount) AS DiscountAmount, SUM(tblReservationD.NetAmount) AS NetAmount
FROM tblReservationD
INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID AND tblRoomCategory.IsDeleted=0
WHERE tblReservationD.ReservationMAutoID='varReservationMAutoID' AND tblReservationD.ReservationTypeID IN (varReservationTypeID) AND tblReservationD.PropertyID='varPropertyID' AND tblReservationD.IsDeleted=0
GROUP BY tblReservationD.RoomTitle, tblRoomCategory.CategoryTitle
ORDER BY tblReservationD.RoomTitle

--#58 ROOM_SERVICES_SUMMARY
SELECT SL_Services.ServiceTitle AS Services, SUM(SL_BillingDetails.ServiceApplicableCharges) AS [Applicable Charges], SUM(SL_BillingDetails.VAT) AS VAT, SUM(SL_BillingDetails.ServiceTax) AS [Service Tax], SUM(SL_BillingDetails.ServiceCharge) AS [Service Charge], SUM(SL_BillingDetails.LuxaryTax) AS [Luxary Tax], SUM(SL_BillingDetails.DiscountAmount) AS Discount, SUM(SL_BillingDetails.TransactionAmount) AS [Net Amount]
FROM SL_BillingDetails
INNER JOIN SL_Services ON SL_Services.ServiceID=SL_BillingDetails.ServiceID
WHERE SL_BillingDetails.IsDeleted=0 AND SL_BillingDetails.LocationAutoID='varPropertyID' AND SL_BillingDetails.TransactionDateTime BETWEEN 'varFromDate' AND 'varToDate'
GROUP BY SL_Services.ServiceID, SL_Services.ServiceTitle
ORDER BY SL_Services.ServiceID

--#60 ROOM_CATEGORY_ALL_SERVICES_DETAILS
SELECT tblReservationM.ReservationMAutoID AS ReservationMAutoID, tblReservationD.RoomCategoryID AS RoomCategoryID, tblRoomCategory.CategoryTitle AS [Room Category], tblReservationM.ReservationNumber AS [Reservation Number], tblReservationM.GuestName AS [Guest Name], CONVERT(varchar,MIN(tblReservationD.CheckInDateTime),106) AS [Check In], CONVERT(varchar,MAX(tblReservationD.CheckOutDateTime),106) AS [Check Out], SUM(tblReservationD.ActualTariff+tblReservationD.ExtraGuestTarrif) AS [Gross Tariff], SUM(tblReservationD.ApplicableTariff+tblReservationD.ExtraGuestTarrif) AS Tariff, SUM(tblReservationD.DiscountAmount) AS Discount, SUM(tblReservationD.LuxaryTax) AS [Luxary Tax], SUM(tblReservationD.ServiceTax) AS [Service Tax], SUM(tblReservationD.ServiceCharge) AS [Service Charge], SUM(tblReservationD.NetAmount) AS [Total Amount], SUM(tblReservationD.NetAmount-tblReservationD.ApplicableTariff-tblReservationD.ExtraGuestTarrif-tblReservationD.LuxaryTax-tblReservationD.ServiceTax-tblReservationD.ServiceCharge+tblReservationD.DiscountAmount) AS [Rounding Difference]
FROM tblReservationD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=tblReservationD.ReservationMAutoID AND tblReservationM.IsDeleted=0
INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID AND tblRoomCategory.IsDeleted=0
WHERE tblReservationD.IsDeleted=0 AND tblReservationD.ReservationTypeID IN (3,4) AND tblReservationD.PropertyID='varPropertyID' AND tblReservationD.ArrivalDateTime BETWEEN 'varFromDate' AND 'varToDate' varRoomCategory
GROUP BY tblReservationM.ReservationMAutoID, tblReservationD.RoomCategoryID, tblRoomCategory.CategoryTitle, tblReservationM.ReservationNumber, tblReservationM.GuestName
ORDER BY MIN(tblReservationD.CheckInDateTime), tblReservationD.RoomCategoryID

--#61 BILLING_DETAILS_PRINT_GROUPED
SELECT SL_Services.ServiceTitle AS Particulars, COUNT(*) AS Quantity, SUM(SL_BillingDetails.ServiceApplicableCharges) AS Amount, SUM(SL_BillingDetails.VAT) AS VAT, SUM(SL_BillingDetails.ServiceTax) AS [Service Tax], SUM(SL_BillingDetails.ServiceCharge) AS [Service Charge], SUM(SL_BillingDetails.LuxaryTax) AS [Luxary Tax], SUM(SL_BillingDetails.DiscountAmount) AS Discount, SUM(SL_BillingDetails.TransactionAmount) AS NetAmount
FROM SL_BillingDetails
INNER JOIN SL_Services ON SL_Services.ServiceID=SL_BillingDetails.ServiceID
WHERE varReferenceMAutoID varLocationAutoID AND SL_BillingDetails.IsDeleted=0
GROUP BY SL_Services.ServiceID, SL_Services.ServiceTitle
ORDER BY SL_Services.ServiceID

--#62 ROOM_CATEGORY_BILLING_DETAILS_GROUPED
SELECT SL_BillingDetails.ServiceID AS ServiceID, SL_BillingDetails.ReferenceMAutoID AS ReferenceMAutoID, tblReservationD.RoomCategoryID AS RoomCategoryID, SUM(SL_BillingDetails.ServiceApplicableCharges) AS ServiceApplicableCharges, SUM(SL_BillingDetails.DiscountAmount) AS Discount, SUM(SL_BillingDetails.LuxaryTax) AS LuxaryTax, SUM(SL_BillingDetails.ServiceTax) AS ServiceTax, SUM(SL_BillingDetails.ServiceCharge) AS ServiceCharge, SUM(SL_BillingDetails.VAT) AS VAT, SUM(SL_BillingDetails.TransactionAmount) AS Total
FROM SL_BillingDetails
INNER JOIN tblReservationD ON tblReservationD.ReservationDAutoID=SL_BillingDetails.ReferenceDAutoID
WHERE SL_BillingDetails.IsDeleted=0 AND SL_BillingDetails.LocationAutoID='varPropertyID'
GROUP BY SL_BillingDetails.ServiceID, SL_BillingDetails.ReferenceMAutoID, tblReservationD.RoomCategoryID

--#63 VOUCHER_TRANSFER_ACCOUNT_DETAILS
SELECT ST_AccountsD.ReferenceKeyID AS ReferenceKeyID, tblReservationM.GuestName AS GuestName, tblReservationM.ReservationDateTime AS ReservationDateTime, ST_AccountsD.VoucherTypeID AS VoucherTypeID, ST_AccountsD.VoucherValue AS VoucherValue, '' AS Voucher
FROM ST_AccountsD
INNER JOIN tblReservationM ON tblReservationM.ReservationMAutoID=ST_AccountsD.ReferenceKeyID AND tblReservationM.IsDeleted=0
WHERE ST_AccountsD.IsDeleted=0 varCondition
ORDER BY tblReservationM.ReservationDateTime

--#64 BILLING_DETAILS_PRINT_GROUPED_NEW
SELECT tblReservationD.RoomTitle AS RoomTitle, tblRoomCategory.CategoryTitle AS CategoryTitle, COUNT(*) AS Nights, MIN(tblReservationD.ArrivalDateTime) AS ArrivalDateTime, MAX(tblReservationD.ArrivalDateTime) AS ExpectedDeparture, tblReservationD.ApplicableTariff AS ApplicableTariff, tblReservationD.ExtraGuestTarrif AS ExtraGuestTarrif, tblReservationD.DiscountAmount AS DiscountAmount, MAX(tblReservationD.LuxaryTax+tblReservationD.ServiceTax+tblReservationD.ServiceCharge) AS Taxes, '' AS Tariff, SUM(tblReservationD.NetAmount) AS NetAmount
FROM tblReservationD
INNER JOIN tblRoomCategory ON tblRoomCategory.RoomCategoryID=tblReservationD.RoomCategoryID AND tblRoomCategory.IsDeleted=0
WHERE varReservationMAutoID varReservationTypeID AND tblReservationD.IsDeleted=0
GROUP BY tblReservationD.RoomTitle, tblRoomCategory.CategoryTitle, tblReservationD.ApplicableTariff, tblReservationD.ExtraGuestTarrif, tblReservationD.DiscountAmount
ORDER BY tblReservationD.RoomTitle, MIN(tblReservationD.ArrivalDateTime)
