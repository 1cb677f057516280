' Holds one row of tblSettingsG (rounding digits, tax-on-discount flags, tolerances, text fields
' and a chart mode) and writes it back with SQL built by string concatenation. The parameterless
' constructor queries the first non-deleted row for the current user's location and copies it into
' the private fields through SetValues. If there is no such row, it falls back to ResetValues. The
' DataRow constructor copies from a row the caller already holds. Update picks INSERT or UPDATE
' only on whether the key field is empty, and Delete only flags a row as deleted by its key.
Imports LiveLineD20.DLLObjects
Imports LiveLineD20.LiveLine20Functions

Public Class Settings
    Private _KeyAutoID As String

#Region "Start of Entity : Settings Code"
    ''' <summary>
    ''' Primary key of the row. Nothing or an empty string means this instance has not been stored
    ''' yet, and that is what makes Update insert.
    ''' </summary>
    Private _SettingGAutoID As String
    ''' <summary>
    ''' The parameterless constructor matches this column against CurrentUser.LocationID. It is
    ''' loaded and saved as a string.
    ''' </summary>
    Private _PropertyID As String
    ''' <summary>
    ''' Written to SQL as text in a day, abbreviated month, year and 24-hour time layout, so the
    ''' database has to accept that layout for the insert or update to succeed.
    ''' </summary>
    Private _LastAuditDateTime As DateTime
    Private _NetAmountRoundTypeID As Integer
    Private _NetAmountRoundingDigits As Integer
    Private _TaxAmountRoundingDigits As Integer
    Private _VATOnDiscountedAmount As Boolean
    Private _LTOnDiscountedAmount As Boolean
    Private _STOnDiscountedAmount As Boolean
    Private _SCOnDiscountedAmount As Boolean
    Private _ApplyTaxesOnExtraGuest As Boolean
    ''' <summary>
    ''' Handled like the other text fields: apostrophes become acute accents both on load and before
    ''' saving.
    ''' </summary>
    Private _DefaultImagePath As String
    Private _OccupancySortByCategory As Boolean
    Private _Tolerance As Integer
    Private _Sound As Boolean
    Private _SMSMessageText As String
    Private _InvoiceFooter As String
    Private _GroupBillingDetails As Boolean
    Private _AddRoundingtoDiscount As Boolean
    Private _AddTentativeReservation As Boolean
    ''' <summary>
    ''' Read with Val and written back as a bare number, so the enum's numeric values must match
    ''' what the column holds.
    ''' </summary>
    Private _ReservationChartModeID As AppENUMS.ChartMode
    Private _RefreshRatesforExtendStay As Boolean
    Private _EarlyCheckInTolerance As Integer
    Private _IsDeleted As Boolean

    ''' <summary>
    ''' Assigning Nothing or an empty string here turns the next Update into an insert under a new
    ''' key.
    ''' </summary>
    Public Property SettingGAutoID() As String
        Get
            Return _SettingGAutoID
        End Get
        Set(ByVal Val As String)
            _SettingGAutoID = Val
        End Set
    End Property
    Public Property PropertyID() As String
        Get
            Return _PropertyID
        End Get
        Set(ByVal Val As String)
            _PropertyID = Val
        End Set
    End Property
    Public Property LastAuditDateTime() As DateTime
        Get
            Return _LastAuditDateTime
        End Get
        Set(ByVal Val As DateTime)
            _LastAuditDateTime = Val
        End Set
    End Property
    Public Property NetAmountRoundTypeID() As Integer
        Get
            Return _NetAmountRoundTypeID
        End Get
        Set(ByVal Val As Integer)
            _NetAmountRoundTypeID = Val
        End Set
    End Property
    Public Property NetAmountRoundingDigits() As Integer
        Get
            Return _NetAmountRoundingDigits
        End Get
        Set(ByVal Val As Integer)
            _NetAmountRoundingDigits = Val
        End Set
    End Property
    Public Property TaxAmountRoundingDigits() As Integer
        Get
            Return _TaxAmountRoundingDigits
        End Get
        Set(ByVal Val As Integer)
            _TaxAmountRoundingDigits = Val
        End Set
    End Property
    Public Property VATOnDiscountedAmount() As Boolean
        Get
            Return _VATOnDiscountedAmount
        End Get
        Set(ByVal Val As Boolean)
            _VATOnDiscountedAmount = Val
        End Set
    End Property
    Public Property LTOnDiscountedAmount() As Boolean
        Get
            Return _LTOnDiscountedAmount
        End Get
        Set(ByVal Val As Boolean)
            _LTOnDiscountedAmount = Val
        End Set
    End Property
    Public Property STOnDiscountedAmount() As Boolean
        Get
            Return _STOnDiscountedAmount
        End Get
        Set(ByVal Val As Boolean)
            _STOnDiscountedAmount = Val
        End Set
    End Property
    Public Property SCOnDiscountedAmount() As Boolean
        Get
            Return _SCOnDiscountedAmount
        End Get
        Set(ByVal Val As Boolean)
            _SCOnDiscountedAmount = Val
        End Set
    End Property
    Public Property ApplyTaxesOnExtraGuest() As Boolean
        Get
            Return _ApplyTaxesOnExtraGuest
        End Get
        Set(ByVal Val As Boolean)
            _ApplyTaxesOnExtraGuest = Val
        End Set
    End Property
    Public Property DefaultImagePath() As String
        Get
            Return _DefaultImagePath
        End Get
        Set(ByVal Val As String)
            _DefaultImagePath = Val
        End Set
    End Property
    Public Property OccupancySortByCategory() As Boolean
        Get
            Return _OccupancySortByCategory
        End Get
        Set(ByVal Val As Boolean)
            _OccupancySortByCategory = Val
        End Set
    End Property
    Public Property Tolerance() As Integer
        Get
            Return _Tolerance
        End Get
        Set(ByVal Val As Integer)
            _Tolerance = Val
        End Set
    End Property
    Public Property Sound() As Boolean
        Get
            Return _Sound
        End Get
        Set(ByVal Val As Boolean)
            _Sound = Val
        End Set
    End Property
    Public Property SMSMessageText() As String
        Get
            Return _SMSMessageText
        End Get
        Set(ByVal Val As String)
            _SMSMessageText = Val
        End Set
    End Property
    Public Property InvoiceFooter() As String
        Get
            Return _InvoiceFooter
        End Get
        Set(ByVal Val As String)
            _InvoiceFooter = Val
        End Set
    End Property
    Public Property GroupBillingDetails() As Boolean
        Get
            Return _GroupBillingDetails
        End Get
        Set(ByVal Val As Boolean)
            _GroupBillingDetails = Val
        End Set
    End Property
    Public Property AddRoundingtoDiscount() As Boolean
        Get
            Return _AddRoundingtoDiscount
        End Get
        Set(ByVal Val As Boolean)
            _AddRoundingtoDiscount = Val
        End Set
    End Property
    Public Property AddTentativeReservation() As Boolean
        Get
            Return _AddTentativeReservation
        End Get
        Set(ByVal Val As Boolean)
            _AddTentativeReservation = Val
        End Set
    End Property
    Public Property ReservationChartModeID() As AppENUMS.ChartMode
        Get
            Return _ReservationChartModeID
        End Get
        Set(ByVal Val As AppENUMS.ChartMode)
            _ReservationChartModeID = Val
        End Set
    End Property
    Public Property RefreshRatesforExtendStay() As Boolean
        Get
            Return _RefreshRatesforExtendStay
        End Get
        Set(ByVal Val As Boolean)
            _RefreshRatesforExtendStay = Val
        End Set
    End Property
    Public Property EarlyCheckInTolerance() As Integer
        Get
            Return _EarlyCheckInTolerance
        End Get
        Set(ByVal Val As Integer)
            _EarlyCheckInTolerance = Val
        End Set
    End Property
    Public Property IsDeleted() As Boolean
        Get
            Return _IsDeleted
        End Get
        Set(ByVal Val As Boolean)
            _IsDeleted = Val
        End Set
    End Property
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Loads the settings for the logged-in user's location, or defaults when the table has none.
    ''' </summary>
    Sub New()
        Try
            Dim SelectCommand As String
            ' Doubling single quotes keeps a location ID that contains an apostrophe inside the
            ' SQL literal. Only rows not flagged deleted are candidates, so a row hidden by Delete
            ' is never loaded.
            SelectCommand = "SELECT TOP 1 * FROM tblSettingsG WHERE PropertyID = '" & Replace(CStr(CurrentUser.LocationID), "'", "''") & "' AND IsDeleted=0"

            Dim _Reader As SqlClient.SqlDataReader
            _Reader = DB.LoadDataReader(SelectCommand)
            ' The reader is closed on both branches. SetValues catches its own errors, so the
            ' close after it still runs even if a column fails to convert.
            If _Reader.Read Then
                SetValues(_Reader)
                _Reader.Close()
            Else
                _Reader.Close()
                ' With no stored row the instance gets defaults and a Nothing key, so the first
                ' Update inserts. PropertyID is also Nothing then, and it is saved as an empty
                ' string unless the caller sets it first.
                ResetValues()
            End If
        Catch ex As Exception
            ' Failures are reported through ShowError and not rethrown, so the caller can get an
            ' instance whose fields are only partly filled.
            ShowError(Err)
        End Try

    End Sub

    Sub New(ByVal drDataRow As DataRow)
        Try
            ' A Nothing row leaves every field at its type default, including a Nothing key, so
            ' Update on such an instance inserts.
            If Not drDataRow Is Nothing Then
                SetValues(drDataRow)
            End If
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Copies one row into the fields column by column. Text columns have apostrophes swapped for
    ''' an acute accent, so no loaded string contains a single quote. Numeric columns go through
    ''' Val, while flag and date columns rely on implicit conversion, so a DBNull there raises an
    ''' exception. The catch wraps the whole block, so columns before the failing one keep their new
    ''' values and later ones keep what they had.
    ''' </summary>
    Private Sub SetValues(ByVal _Reader As SqlClient.SqlDataReader)
        Try
            With _Reader
                ' ToString turns a DBNull key into an empty string, which Update treats as no key,
                ' so the next save would insert.
                _SettingGAutoID = .Item("SettingGAutoID").ToString.Replace("'", "´")
                _PropertyID = .Item("PropertyID").ToString.Replace("'", "´")
                _LastAuditDateTime = .Item("LastAuditDateTime")
                ' Val reads leading digits and yields 0 when there are none. For example, a text
                ' value of "2x" gives 2.
                _NetAmountRoundTypeID = Val(.Item("NetAmountRoundTypeID"))
                _NetAmountRoundingDigits = Val(.Item("NetAmountRoundingDigits"))
                _TaxAmountRoundingDigits = Val(.Item("TaxAmountRoundingDigits"))
                _VATOnDiscountedAmount = .Item("VATOnDiscountedAmount")
                _LTOnDiscountedAmount = .Item("LTOnDiscountedAmount")
                _STOnDiscountedAmount = .Item("STOnDiscountedAmount")
                _SCOnDiscountedAmount = .Item("SCOnDiscountedAmount")
                _ApplyTaxesOnExtraGuest = .Item("ApplyTaxesOnExtraGuest")
                _DefaultImagePath = .Item("DefaultImagePath").ToString.Replace("'", "´")
                _OccupancySortByCategory = .Item("OccupancySortByCategory")
                _Tolerance = Val(.Item("Tolerance"))
                _Sound = .Item("Sound")
                _SMSMessageText = .Item("SMSMessageText").ToString.Replace("'", "´")
                _InvoiceFooter = .Item("InvoiceFooter").ToString.Replace("'", "´")
                _GroupBillingDetails = .Item("GroupBillingDetails")
                _AddRoundingtoDiscount = .Item("AddRoundingtoDiscount")
                _AddTentativeReservation = .Item("AddTentativeReservation")
                ' Val returns a Double, which is converted implicitly to the enum.
                _ReservationChartModeID = Val(.Item("ReservationChartModeID"))
                _RefreshRatesforExtendStay = .Item("RefreshRatesforExtendStay")
                _EarlyCheckInTolerance = Val(.Item("EarlyCheckInTolerance"))
                _IsDeleted = .Item("IsDeleted")
            End With
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Same column mapping as the reader overload, for rows that come from a DataTable. When a
    ''' column is added, both overloads must be changed in step.
    ''' </summary>
    Private Sub SetValues(ByVal drDataRow As System.Data.DataRow)
        Try
            With drDataRow
                _SettingGAutoID = .Item("SettingGAutoID").ToString.Replace("'", "´")
                _PropertyID = .Item("PropertyID").ToString.Replace("'", "´")
                _LastAuditDateTime = .Item("LastAuditDateTime")
                _NetAmountRoundTypeID = Val(.Item("NetAmountRoundTypeID"))
                _NetAmountRoundingDigits = Val(.Item("NetAmountRoundingDigits"))
                _TaxAmountRoundingDigits = Val(.Item("TaxAmountRoundingDigits"))
                _VATOnDiscountedAmount = .Item("VATOnDiscountedAmount")
                _LTOnDiscountedAmount = .Item("LTOnDiscountedAmount")
                _STOnDiscountedAmount = .Item("STOnDiscountedAmount")
                _SCOnDiscountedAmount = .Item("SCOnDiscountedAmount")
                _ApplyTaxesOnExtraGuest = .Item("ApplyTaxesOnExtraGuest")
                _DefaultImagePath = .Item("DefaultImagePath").ToString.Replace("'", "´")
                _OccupancySortByCategory = .Item("OccupancySortByCategory")
                _Tolerance = Val(.Item("Tolerance"))
                _Sound = .Item("Sound")
                _SMSMessageText = .Item("SMSMessageText").ToString.Replace("'", "´")
                _InvoiceFooter = .Item("InvoiceFooter").ToString.Replace("'", "´")
                _GroupBillingDetails = .Item("GroupBillingDetails")
                _AddRoundingtoDiscount = .Item("AddRoundingtoDiscount")
                _AddTentativeReservation = .Item("AddTentativeReservation")
                _ReservationChartModeID = Val(.Item("ReservationChartModeID"))
                _RefreshRatesforExtendStay = .Item("RefreshRatesforExtendStay")
                _EarlyCheckInTolerance = Val(.Item("EarlyCheckInTolerance"))
                _IsDeleted = .Item("IsDeleted")
            End With
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Supplies values when no stored row exists. These are what a new row is inserted with if the
    ''' caller changes nothing before Update. The audit time comes from DB.GetDateTime rather than
    ''' the local clock.
    ''' </summary>
    Private Sub ResetValues()
        Try
            Dim CurrentSystemDateTime As DateTime
            CurrentSystemDateTime = DB.GetDateTime(0)

            _SettingGAutoID = Nothing
            _PropertyID = Nothing
            _LastAuditDateTime = CurrentSystemDateTime
            _NetAmountRoundTypeID = 1
            _NetAmountRoundingDigits = 0
            _TaxAmountRoundingDigits = 1
            _VATOnDiscountedAmount = True
            _LTOnDiscountedAmount = True
            _STOnDiscountedAmount = True
            _SCOnDiscountedAmount = True
            _ApplyTaxesOnExtraGuest = True
            ' A fixed network share path is the default image location for new rows.
            _DefaultImagePath = "\\server\D\Brimeza\Images"
            _OccupancySortByCategory = False
            _Tolerance = 2
            _Sound = False
            _SMSMessageText = Nothing
            _InvoiceFooter = Nothing
            _GroupBillingDetails = False
            _AddTentativeReservation = False
            _ReservationChartModeID = AppENUMS.ChartMode.STANDARD
            _RefreshRatesforExtendStay = True
            _EarlyCheckInTolerance = 5
            _IsDeleted = False
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

#End Region


#Region "Shortcuts Code"

    ''' <summary>
    ''' Inserts when no key is held, otherwise updates the row with that key. Errors go to ShowError
    ''' and are then rethrown, and a failed insert leaves no key.
    ''' </summary>
    Public Sub Update(Optional ByVal NewKeyID As String = Nothing)
        ' Captured before any field changes, so the catch knows whether the key was generated in
        ' this call. In VB, comparing a string to Nothing with = also treats an empty string as
        ' equal, so a key of "" counts as new.
        Dim IsInsert As Boolean = (_SettingGAutoID = Nothing)
        Try
            ' Apostrophes in the key and text fields become acute accents before the values go
            ' between single quotes, so a footer such as Guest's copy is saved as Guest´s copy.
            ' The change is made to the fields themselves and stays after the call, even when the
            ' statement fails.
            If _SettingGAutoID <> Nothing Then _SettingGAutoID = _SettingGAutoID.ToString.Replace("'", "´")
            If _PropertyID <> Nothing Then _PropertyID = _PropertyID.ToString.Replace("'", "´")
            If _DefaultImagePath <> Nothing Then _DefaultImagePath = _DefaultImagePath.ToString.Replace("'", "´")
            If _SMSMessageText <> Nothing Then _SMSMessageText = _SMSMessageText.ToString.Replace("'", "´")
            If _InvoiceFooter <> Nothing Then _InvoiceFooter = _InvoiceFooter.ToString.Replace("'", "´")

            Dim _Statement As String = Nothing

            If _SettingGAutoID = Nothing Then ' New Record
                ' NewKeyID lets the caller choose the key of a new row. It is ignored when the row
                ' already has a key.
                If NewKeyID = Nothing Then
                    ' Guid.ToString gives the 36-character hyphenated form, which contains no
                    ' quotes.
                    _SettingGAutoID = Guid.NewGuid.ToString
                Else
                    _SettingGAutoID = Replace(NewKeyID, "'", "´")
                End If
                ' Values are spliced in column order: strings and the date inside quotes, integer
                ' columns and the chart mode bare. Booleans concatenate as True or False inside
                ' quotes, which SQL Server converts to bit. A Nothing string, such as an unset
                ' SMSMessageText, becomes '' and is stored as an empty string, not NULL.
                _Statement = "INSERT INTO [tblSettingsG](SettingGAutoID,PropertyID,LastAuditDateTime,NetAmountRoundTypeID,NetAmountRoundingDigits,TaxAmountRoundingDigits,VATOnDiscountedAmount,LTOnDiscountedAmount,STOnDiscountedAmount,SCOnDiscountedAmount,ApplyTaxesOnExtraGuest,DefaultImagePath,OccupancySortByCategory,Tolerance,Sound,SMSMessageText,InvoiceFooter,GroupBillingDetails,AddRoundingtoDiscount,AddTentativeReservation,ReservationChartModeID,RefreshRatesforExtendStay,EarlyCheckInTolerance,IsDeleted) VALUES('" & _SettingGAutoID & "','" & _PropertyID & "','" & Format(_LastAuditDateTime, "dd-MMM-yyyy HH:mm:ss") & "'," & _NetAmountRoundTypeID & "," & _NetAmountRoundingDigits & "," & _TaxAmountRoundingDigits & ",'" & _VATOnDiscountedAmount & "','" & _LTOnDiscountedAmount & "','" & _STOnDiscountedAmount & "','" & _SCOnDiscountedAmount & "','" & _ApplyTaxesOnExtraGuest & "','" & _DefaultImagePath & "','" & _OccupancySortByCategory & "'," & _Tolerance & ",'" & _Sound & "','" & _SMSMessageText & "','" & _InvoiceFooter & "','" & _GroupBillingDetails & "','" & _AddRoundingtoDiscount & "','" & _AddTentativeReservation & "'," & _ReservationChartModeID & ",'" & _RefreshRatesforExtendStay & "'," & _EarlyCheckInTolerance & ",'" & _IsDeleted & "')"
            Else ' Update Record
                ' Rewrites every column, key included, for the row whose key equals the current
                ' key. If no row has that key, the statement matches nothing.
                _Statement = "UPDATE [tblSettingsG] SET SettingGAutoID='" & _SettingGAutoID & "',PropertyID='" & _PropertyID & "',LastAuditDateTime='" & Format(_LastAuditDateTime, "dd-MMM-yyyy HH:mm:ss") & "',NetAmountRoundTypeID=" & _NetAmountRoundTypeID & ",NetAmountRoundingDigits=" & _NetAmountRoundingDigits & ",TaxAmountRoundingDigits=" & _TaxAmountRoundingDigits & ",VATOnDiscountedAmount='" & _VATOnDiscountedAmount & "',LTOnDiscountedAmount='" & _LTOnDiscountedAmount & "',STOnDiscountedAmount='" & _STOnDiscountedAmount & "',SCOnDiscountedAmount='" & _SCOnDiscountedAmount & "',ApplyTaxesOnExtraGuest='" & _ApplyTaxesOnExtraGuest & "',DefaultImagePath='" & _DefaultImagePath & "',OccupancySortByCategory='" & _OccupancySortByCategory & "',Tolerance=" & _Tolerance & ",Sound='" & _Sound & "',SMSMessageText='" & _SMSMessageText & "',InvoiceFooter='" & _InvoiceFooter & "',GroupBillingDetails='" & _GroupBillingDetails & "',AddRoundingtoDiscount='" & _AddRoundingtoDiscount & "',AddTentativeReservation='" & _AddTentativeReservation & "',ReservationChartModeID=" & _ReservationChartModeID & ",RefreshRatesforExtendStay='" & _RefreshRatesforExtendStay & "',EarlyCheckInTolerance=" & _EarlyCheckInTolerance & ",IsDeleted='" & _IsDeleted & "' WHERE SettingGAutoID = '" & _SettingGAutoID & "'"
            End If

            DB.Execute(_Statement, True)
        Catch ex As Exception
            ' Only a key made in this call is cleared. A retry then generates a fresh key instead
            ' of updating a row that may never have been written. After a failed update the key is
            ' kept.
            If IsInsert Then _SettingGAutoID = Nothing
            ShowError(Err)
            ' Unlike the constructors, errors here reach the caller after being shown.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Soft delete: the row stays in the table with IsDeleted set, so the parameterless constructor
    ''' stops finding it. The key has apostrophes doubled rather than accented. The in-memory
    ''' fields, _IsDeleted included, are left as they are, so a later Update on this instance writes
    ''' IsDeleted back as False.
    ''' </summary>
    Public Sub Delete(ByVal KeyAutoID As String)
        Dim DeleteCommand As String
        DeleteCommand = "UPDATE tblSettingsG SET IsDeleted=1 WHERE SettingGAutoID = '" & Replace(KeyAutoID, "'", "''") & "'"
        DB.Execute(DeleteCommand, True)
    End Sub

#End Region

End Class
