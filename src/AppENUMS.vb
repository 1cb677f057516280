Imports System.Windows.Forms
Public Class AppENUMS
    ''' <summary>
    ''' Each member's integer is what CurrentUser.CheckAccessRight and the Authentication dialog
    ''' receive. Renumbering a member changes which right is checked. A new right needs a number not
    ''' already used here.
    ''' </summary>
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
    End Enum

    ''' <summary>
    ''' Values are implicit (STANDARD = 0, CLASSIC = 1), so reordering or inserting members changes
    ''' them.
    ''' </summary>
    Enum ChartMode As Integer
        STANDARD
        CLASSIC
    End Enum

    Enum IDDocumentID
        PAN = 0
        Passport = 1
    End Enum

    ''' <summary>
    ''' OccupancyStatus and RoomStatusID are separate scales, and the same number means different
    ''' states. For example, 2 is CONTINUED_STAY here but DIRTY in RoomStatusID.
    ''' </summary>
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
    ''' Values sit in the 3001 range, and 3004 is unassigned.
    ''' </summary>
    Enum PromptSeparator As Integer
        RESERVATION_TYPE = 3001
        BILLING_INSTRUCTION = 3002
        RESERVATION_REFERENCE_TYPE = 3003
        ID_DOCUMENT_ID = 3005
    End Enum

    ''' <summary>
    ''' Numbers are explicit and have gaps: 1, 23, 52 and 59 are unassigned. A new member must not
    ''' reuse a number already taken.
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

    End Enum

    'List of report ids
    Enum Report As Integer
        ''' <summary>
        ''' Report ids start at 101, clear of the Query numbers, which stay below 65. 104 is
        ''' unassigned.
        ''' </summary>
        RESERVATION_REPORT = 101
        DEFAULT_INVOICE = 102
        OCCUPANCY = 103
        RESERVATION_CHECK_IN_SLIP = 105
        GUEST_REGISTRATION_CARD = 106
        TODAYS_NEW_ARRIVAL = 107
        GUEST_REGISTRATION_CARD_GROUPED = 108
    End Enum

    Enum ReservationReferenceType As Integer
        WALK_IN_BOOKING = 0
        AGENT_BOOKING = 1
        ONLINE_BOOKING = 2
        ONLINE_AGENT_BOOKING = 3
    End Enum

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
        ''' <summary>
        ''' 9 is unassigned, and CANCELED_AGAINST_ROOM_UPGRADE keeps 10.
        ''' </summary>
        CANCELED_AGAINST_ROOM_UPGRADE = 10
    End Enum

    Enum RoomStatusID As Integer
        OPEN = 0
        OCCUPIED = 1
        DIRTY = 2
        BLOCKED = 3
        UPGRADE = 4
        CHECKOUT = 5
    End Enum

    ''' <summary>
    ''' Serial number kinds sit in the 9001 range, apart from the numbers used by the other enums.
    ''' </summary>
    Enum SerialNumber As Integer
        RESERVATION_NUMBER = 9001
        TRANSCATION_NUMBER = 9002
        INVOICE_NUMBER = 9003
    End Enum

    Enum TaxGroupID As Integer
        VAT = 0
        ST = 1
        SC = 2
        DT = 3
        LT = 4
    End Enum

End Class
