' Gives names to the integer codes the program passes around, as enums nested in one class, so
' callers write AppENUMS.ReservationType.CHECKED_IN instead of a bare 3. Many enums give several
' names to one number. Visual Basic allows this, and such names compare equal:
' ReservationType.CHECK_IN = ReservationType.CheckedIn is True because both are 3. ToString on a
' value shared by several names is not guaranteed to return any particular one of them. The same
' member name can carry different numbers in different enums, so always qualify a name with its
' enum.
Imports System.Windows.Forms
Public Class AppENUMS
    Enum AccessRights As Integer
        ACCESS_RESERVATION = 1
        RESERVATION_UPDATE = 2
        RESERVATION_COMPLIMENTARY = 3
        RESERVATION_ALLOW_DISCOUNT = 4
        RESERVATION_EDIT_TARIFF = 5
        RESERVATION_CHECK_OUT = 6
        RESERVATION_CANCELLATION = 7
        RESERVATION_EDIT_PAX = 8
        RESERVATION_STAY_EXTENDED = 9
        ACCESS_REFERENCE = 10
        RESERVATION_CHART_ACCESS = 11
        ACCESS_ANALYSIS = 12
        ACCESS_RESERVATION_LOOKUP = 13
        ACCESS_CHECKOUT_LOOKUP = 14
        ACCESS_ASSIGN_ROOM = 15
        ASSIGN_ROOM_ALLOCATE_ROOMS = 16
        CONFIGURATION_MANAGE_USERS = 17
        CONFIGURATION_MANAGE_GLOBAL = 18
        ACCESS_PROPERTY = 19
        PROPERTY_UPDATE = 20
        ACCESS_ROOM_SETUP = 21
        ROOM_SETUP_UPDATE = 22
        MANAGE_PRICE_LIST = 23
        ACCESS_SERVICES = 24
        SERVICES_UPDATE = 25
        MANGE_ACCOUNT = 26
        SET_REFRESH_TIMER = 27
        ACCESS_BILLING_DETAILS = 28
        BILLING_DETAILS_UPDATE = 29
        ACCESS_GUEST_DETAILS = 30
        GUEST_DETAILS_UPDATE = 31
        ACCESS_CANCELED_CHECKOUT = 32
        RESERVATION_MERGE_RESERVATION = 33
        RESERVATION_EDIT_AFTER_CHECKOUT = 34
        BILLING_DETAILS_POST_BILL_UPDATE = 35
        ''' <summary>
        ''' Reuses 18, so checking this right is exactly the same check as
        ''' CONFIGURATION_MANAGE_GLOBAL. The rights 1 to 36 have no gaps, so the next distinct right
        ''' would take 37.
        ''' </summary>
        CONFIGURATION_ACCESS = 18
        CHANGE_RESERVATION_STATUS = 36
    End Enum

    Enum AgeTypeID As Integer
        ADULT = 0
        CHILDREN = 1
    End Enum

    Enum BillingInstruction As Integer
        STANDARD = 0
        BTC_FULL = 1
        BTC_ROOM_RENT = 2
        PACKAGE = 3
        COMPLEMENTARY = 4
        ''' <summary>
        ''' Shares 4 with COMPLEMENTARY, so either spelling yields the same stored value.
        ''' </summary>
        COMPLIMENTARY = 4
        NO_CHARGES = 5
    End Enum

    ''' <summary>
    ''' No explicit values, so STANDARD is 0 and CLASSIC is 1; a member inserted before CLASSIC
    ''' would renumber it.
    ''' </summary>
    Enum ChartMode As Integer
        STANDARD
        CLASSIC
    End Enum

    ''' <summary>
    ''' No As clause, so the underlying type is Integer by default, as in the other enums.
    ''' </summary>
    Enum IDDocumentID
        PAN = 0
        Passport = 1
    End Enum

    Enum OccupancyStatus As Integer
        EXPECTED_CHECK_IN = 0
        TODAYS_CHECK_IN = 1
        CONTINUED_STAY = 2
        EXPECTED_DEPARTURE = 3
        DIRTY_ROOM = 4
        VACANT_CLEAN_ROOM = 5
        BLOCKED_ROOM = 6
    End Enum

    Enum PercentageAmountModeID As Integer
        PERCENTAGE = 0
        AMOUNT = 1
    End Enum

    ''' <summary>
    ''' Numbers in the 3000 range with 3004 unused. Three names match enums in this class, and
    ''' ID_DOCUMENT_ID matches IDDocumentID.
    ''' </summary>
    Enum PromptSeparator As Integer
        RESERVATION_TYPE = 3001
        BILLING_INSTRUCTION = 3002
        RESERVATION_REFERENCE_TYPE = 3003
        ID_DOCUMENT_ID = 3005
    End Enum

    ''' <summary>
    ''' The first block runs from 2 to 64 with 1, 23, 52 and 59 unused.
    ''' </summary>
    Enum Query As Integer
        RESERVATION_GET_ROOM_CATEGORY = 2
        SET_DATATOTAX_GRID = 3
        RESERVATION_RESERVATION_CHART_REPORT = 4
        RESERVATION_GET_RESERVATION_CHART = 5
        RESERVATION_GET_CATEGORY_WISE_RESERVATION_CHART = 6
        SERVICES_SET_DATA_TO_GRID = 7
        SERVICES_EXCEL_SHEET = 8
        RESERVATION_CHECK_ROOM_AVAILABILITY = 9
        RESERVATION_REPORT = 10
        GUEST_DETAILS_GET_GUEST_DETAILS = 11
        TODAYS_RESERVATION_LIST = 12
        DEFAULT_INVOICE_GUEST_DETAILS = 13
        DEFAULT_INVOICE_ROOM_DETAILS = 14
        DEFAULT_INVOICE_BILLING_DETAILS = 15
        FIND_RESERVATION = 16
        BILLING_REPORT_RESERVATION_DETAILS = 17
        OCCUPANCY_DATE_WISE_REPORT = 18
        DEFAULT_INVOICE_PAYMENT_DETAILS = 19
        BILLING_REPORT_BILLING_DETAILS = 20
        CHECH_IN_DEPARTURE_REPORT = 21
        DISCOUNT_REPORT = 22
        CHECKOUT_LOOKUP = 24
        GUEST_DETAILS_LOAD_GUEST_DETAILS = 25
        GUEST_DETAILS_LOAD_GUEST_NAME = 26
        GUEST_DETAILS_GET_RESERVATIOND_RECORDS = 27
        OCCUPANCY_RESERVATION_DETAILS = 28
        OCCUPANCY_ROOM_DETAILS = 29
        ANALYSIS_CANCELLATION_REPORT = 30
        COLLECTION_REPORT_COLLECTION_RESERVATION_DETAILS = 31
        COLLECTION_REPORT_COLLECTION_ACOUNTS_DETAILS = 32
        DATE_WISE_ROOM_STATUS = 33
        ROOM_SERVICE_DETAILS_REPORT = 34
        ASSIGN_ROOM_TODAYS_RESERVATION = 35
        BILLING_REPORT_SERVICE_DETAILS = 36
        BILLING_DETAILS_GET_RESERVATION_ROOM = 37
        ROOM_ASSIGNMENT = 38
        RESERVATION_LOOK_UP = 39
        ANALYSIS_CHECK_IN_REPORT = 40
        BILLING_DETAILS_GET_BILLING_DETAILS = 41
        ANALYSIS_DEPARTURE_REPORT = 42
        RESERVATION_REPORTS_ROOM_CATEGORY = 43
        RESERVATION_REPORTS_RESERVATION_TYPES = 44
        BILLING_DETAILS_GET_GUEST_BILLING_DETAILS = 45
        CHECK_OUT_LOAD_OCCUPIED_ROOMS = 46
        CHECK_OUT_LOAD_GUEST_DETAILS = 47
        CHECK_OUT_LOAD_BILLING_AMOUNT = 48
        CHECK_OUT_LOAD_ACCOMODATION_AMOUNT = 49
        ANALYSIS_CANCELLATION_CHEK_OUT_REPORT = 50
        ANALYSIS_COLLECTION_SUMMARY = 51
        YTD_REPORT = 53
        ANALYSIS_AGING_REPORT = 54
        GUEST_DETAILS_GUEST_REGISTRATION_CARD = 55
        RESERVATION_CHECK_IN_SLIP = 56
        RESERVATION_GET_GUEST_DETAILS = 57
        ROOM_SERVICE_SUMMARY_REPORT = 58
        BILLING_REPORT_RESERVATION_DETAILS_ROOM_CATEGORY_WISE = 60
        DEFAULT_INVOICE_GROUPED_BILLING_DETAILS = 61
        BILLING_REPORT__BILLING_DETAILS_ROOM_CATEGORY_WISE = 62
        VOUCHER_TRANSFER_ACCOUNT_DETAILS = 63
        GUEST_REGISTRATION_CARD_ROOM_DETAILS = 64
        ''' <summary>
        ''' From here on every name repeats a number listed above. For example, GET_INVOICE_NUMBER
        ''' and DEFAULT_INVOICE_GUEST_DETAILS are both 13, so either one passes the same id. Only a
        ''' number absent from this enum, such as 23, 52, 59 or 65 and above, gives a distinct id.
        ''' </summary>
        GET_INVOICE_NUMBER = 13
        GET_ROOM_TARIFF = 14
        BILLING_DETAILS_PRINT = 15
        GET_ALL_SERVICES_DETAILS = 17
        OCCUPANCY_SUMMARY = 18
        PAYMENT_DETAILS_PRINT_ROOMWISE = 19
        BILLING_DETAILS_GROUPED = 20
        ''' <summary>
        ''' Shares 4 with RESERVATION_RESERVATION_CHART_REPORT, and
        ''' BILLING_DETAILS_PRINT_GROUPED_NEW below shares 64 with
        ''' GUEST_REGISTRATION_CARD_ROOM_DETAILS.
        ''' </summary>
        RESERVATION_CHART = 4
        GET_OCCUPENCY_DETAILS = 28
        GET_ALL_ROOM_TITLES = 29
        GET_RESERVATION_CANCEL = 30
        COLLECTION_REPORT_RESERVATIONS = 31
        COLLECTION_REPORT_PAYMENTS = 32
        ROOM_SERVICES_DETAILS = 34
        SERVICES = 36
        GET_RESERVATION_HISTORY = 39
        GET_CHEK_IN_REPORT = 40
        GET_CHECK_OUT_REPORT = 42
        CANCELLED_CHECK_OUT_REPORT = 50
        SALE_SUMMARY = 51
        AGING_REPORT = 54
        GET_GUEST_REGISTRATION_RECORD_PRINT = 55
        GET_CHECKIN_SLIP = 56
        GET_CHECKIN_SLIP_BILLING_DETAILS = 57
        ROOM_SERVICES_SUMMARY = 58
        ROOM_CATEGORY_ALL_SERVICES_DETAILS = 60
        BILLING_DETAILS_PRINT_GROUPED = 61
        ROOM_CATEGORY_BILLING_DETAILS_GROUPED = 62
        BILLING_DETAILS_PRINT_GROUPED_NEW = 64

    End Enum

    'List of report ids
    Enum Report As Integer
        ''' <summary>
        ''' Ids run from 101 to 108 with 104 unused.
        ''' </summary>
        RESERVATION_REPORT = 101
        DEFAULT_INVOICE = 102
        OCCUPANCY = 103
        RESERVATION_CHECK_IN_SLIP = 105
        GUEST_REGISTRATION_CARD = 106
        TODAYS_NEW_ARRIVAL = 107
        GUEST_REGISTRATION_CARD_GROUPED = 108
        ''' <summary>
        ''' The last four names alias 102, 105, 106 and 108. ROOM_BILLING_INVOICE therefore equals
        ''' DEFAULT_INVOICE and CHECKIN_SLIP equals RESERVATION_CHECK_IN_SLIP.
        ''' </summary>
        ROOM_BILLING_INVOICE = 102
        CHECKIN_SLIP = 105
        GUEST_REGISTRATION = 106
        GUEST_REGISTRATION_GROUPED = 108
    End Enum

    Enum ReservationReferenceType As Integer
        WALK_IN_BOOKING = 0
        AGENT_BOOKING = 1
        ONLINE_BOOKING = 2
        ONLINE_AGENT_BOOKING = 3
    End Enum

    ''' <summary>
    ''' The first block lists 0 to 8 and 10; the aliases that follow add 9 and 11 to 23.
    ''' </summary>
    Enum ReservationType As Integer
        TENTATIVE_RESERVATION = 0
        CONFIRMED_RESERVATION = 1
        CONFIRMED_WAITING = 2
        DIRECT_CHECK_INN = 3
        CHECK_INN_FROM_RESERVATION = 4
        NO_SHOW = 5
        CANCELED = 6
        RESCHEDULED = 7
        AUTO_EXPIRED = 8
        CANCELED_AGAINST_ROOM_UPGRADE = 10
        ''' <summary>
        ''' Other names the screens use: 9 means no particular type (None, ALL), 11 and up are
        ''' types no stored row takes from the prompts.
        ''' </summary>
        None = 9
        ALL = 9
        ReservationType_All = 9
        ''' <summary>
        ''' From here on, 0 to 4 each gain several names. In a Select Case on this enum, a later
        ''' Case naming an alias of an earlier Case's value is never reached, because the first
        ''' match wins.
        ''' </summary>
        PENDING_RESERVATION = 0
        PRE_RESERVATION = 0
        CONFIRM_RESERVATION = 1
        RESERVATION = 1
        ADVANCE_DEPOSIT_RESERVATION = 1
        ReservationType_Reservation = 1
        BOOKING = 1
        CONFIRMED_WAITING_RESERVATION = 2
        WAIT_LIST = 2
        ADVANCEBOOKING = 2
        CHECK_IN = 3
        CHECKED_IN = 3
        CheckedIn = 3
        Stay = 3
        ReservationType_InHouse = 3
        PRE_CHECKIN = 3
        STAY_OVER = 4
        FROZEN_CHECK_IN = 4
        EXTENDED_STAY = 4
        Restaurant = 4
        ReservationType_Departure = 4
        PRE_CHECKOUT = 4
        CANCELLED = 6
        CANCEL_RESERVATION = 6
        CHECK_OUT_AUTO = 8
        CANCEL_FOTCAST_RESERVATION = 10
        ''' <summary>
        ''' CHECK_OUT and its aliases are 11 here, while ReservationTypeTransaction.CHECKED_OUT is
        ''' 4, so the two enums' check-out names do not compare equal.
        ''' </summary>
        CHECK_OUT = 11
        CHECKED_OUT = 11
        CheckedOut = 11
        CHECK_OUT_IN_TIME = 11
        COMPLETED_RESERVATION = 11
        DAY_USE = 12
        ''' <summary>
        ''' 13 here, unlike BillingInstruction.COMPLIMENTARY, which is 4.
        ''' </summary>
        COMPLIMENTARY = 13
        COMPLIMENTARY_CHECK_INN = 13
        HouseUse = 14
        BillTransfered = 15
        MERGED = 16
        SHIFTED = 17
        ROOM_IN_HOUSE = 18
        ROOM_UNDER_SERVICE = 19
        HOLD_SAME_24HRS_RELEASE = 20
        HOLD_RELEASE_ON_RELEASE_DATE = 21
        TRAVEL_AGENT = 22
        CORPORATE = 23
    End Enum

    ''' <summary>
    ''' Seven numbers, 0 to 6, several with two or three names. CHECKED_IN is 1 here but 3 in
    ''' ReservationType, so the two are not interchangeable.
    ''' </summary>
    Enum RoomStatusID As Integer
        OPEN = 0
        OCCUPIED = 1
        DIRTY = 2
        BLOCKED = 3
        UPGRADE = 4
        CHECKOUT = 5
        CHECKED_IN = 1
        OUT_OF_ORDER = 3
        CHECK_OUTED = 5
        CLOSED = 5
        CANCELED = 6
        NOT_OPEN = 6
    End Enum

    Enum SerialNumber As Integer
        RESERVATION_NUMBER = 9001
        TRANSCATION_NUMBER = 9002
        ''' <summary>
        ''' The three kinds are 9001 to 9003; SerialType.CheckIn below reuses 9002.
        ''' </summary>
        INVOICE_NUMBER = 9003
    End Enum

    Enum TaxGroupID As Integer
        VAT = 0
        ST = 1
        SC = 2
        DT = 3
        LT = 4
    End Enum

    ''' <summary>
    ''' The ReservationTypeID numbers under the names the reservation screen's transactions use.
    ''' </summary>
    Enum ReservationTypeTransaction As Integer
        TENTATIVE_RESERVATION = 0
        ADVANCE_RESERVATION = 1
        CONFIRMEDWAITING = 2
        CHECKED_IN = 3
        CHECKED_OUT = 4
        NO_SHOW = 5
        CANCELLED = 6
        ''' <summary>
        ''' Jumps from 6 to 12, so 12 to 14 line up with DAY_USE, COMPLIMENTARY and HouseUse in
        ''' ReservationType.
        ''' </summary>
        DAY_USE_RESERVATION = 12
        COMPLIMENTRY = 13
        HOUSE_USE = 14
    End Enum

    ''' <summary>
    ''' ReservationTypeID numbers grouped by the state of the booking: open (0-2), in house
    ''' (3-4), and closed (5-8, 10).
    ''' </summary>
    Enum ReservationStatus As Integer
        Tentative = 0
        Booked = 1
        Guaranteed = 2
        RESERVED = 3
        TentativeRoomBlocked = 4
        Waiting = 5
        ReservationCancel = 6
        CheckOut = 7
        ResrvationExpired = 8
        ReservationDeclined = 10
        ''' <summary>
        ''' PENDING and ARRIVAL both equal Booked (1); no member takes 9.
        ''' </summary>
        PENDING = 1
        ARRIVAL = 1
    End Enum

    ''' <summary>
    ''' RoomStatusID numbers under the names the room screens use.
    ''' </summary>
    Enum RoomStatus As Integer
        ''' <summary>
        ''' HOLD, Checked_In and EXPECTED_CHECK_OUT all equal 1, the same number as
        ''' RoomStatusID.OCCUPIED and RoomStatusGroup.Occupied.
        ''' </summary>
        Status_Vacant = 0
        HOLD = 1
        Checked_In = 1
        EXPECTED_CHECK_OUT = 1
        Dirty = 2
        OutOfOrder = 3
        TemporaryLocked = 3
        CHECKED_OUT = 5
        Status_DirtyForDayCheckOut = 5
        ''' <summary>
        ''' 7 has no counterpart in RoomStatusID, whose numbers stop at 6.
        ''' </summary>
        ADVANCE_CHECK_OUT = 7
    End Enum

    Enum RoomStatusGroup As Integer
        Occupied = 1
    End Enum

    Enum MemberTypes As Integer
        GUEST = 1
    End Enum

    ''' <summary>
    ''' Kinds passed to SerialNos20.GetNumber, in the 9001 range of SerialNumber.
    ''' </summary>
    Enum SerialType As Integer
        ''' <summary>
        ''' Same number as SerialNumber.TRANSCATION_NUMBER, so the two are interchangeable as
        ''' integers.
        ''' </summary>
        CheckIn = 9002
    End Enum

End Class
