' Stand-in for the vendor framework LiveLineD20 (module LiveLine20Functions): formatting, rounding,
' status messages, error display, the wait box and small file helpers the program calls.
Imports System.Globalization
Imports System.IO

Public Module LiveLine20Functions
    Public _Busy As Boolean = False

    Public Enum FormatType
        [Date] = 0
        FDate
        MyDate
        ShortDate
        LocalShortDate
        MediumDate
        LongDate
        FullDate
        Big_Date
        EnterDate
        ServerDate
        DateTime
        FullDateTime
        FullDateWithTime
        Currency
        CurrencyDecimal
        CurrencyDontShowSymbol
        Money
        Amount
        MyAmount
        Numeric_Value
        Percentage
        PercentageComplete
    End Enum

    Public Enum InputType
        ANY = 0
        ALPHANUMERIC = 1
    End Enum

    Public Enum DateTypes
        YearID = 4
    End Enum

    ''' <summary>Dates as SQL Server style 106 ('dd MMM yyyy', with the time for the time kinds), numbers with two decimals.</summary>
    Public Function FormatText(ByVal Value As Object, Optional ByVal Format As FormatType = FormatType.Date, Optional ByVal Decimals As Integer = 0) As String
        If Value Is Nothing OrElse IsDBNull(Value) Then Return ""
        Dim Inv As CultureInfo = CultureInfo.InvariantCulture
        Select Case Format
            Case FormatType.DateTime, FormatType.FullDateTime, FormatType.FullDateWithTime
                Return CDate(Value).ToString("dd MMM yyyy HH:mm:ss", Inv)
            Case Is <= FormatType.ServerDate
                Return CDate(Value).ToString("dd MMM yyyy", Inv)
            Case FormatType.Percentage
                Return Val(Value).ToString("0.00", Inv) & "%"
            Case Else
                Return Val(Value).ToString("0." & New String("0"c, If(Decimals > 0, Decimals, 2)), Inv)
        End Select
    End Function

    ''' <summary>Mode 1 rounds to nearest, 2 up, 3 down, to Digits decimals.</summary>
    Public Function Round(ByVal Value As Double, Optional ByVal Mode As Integer = 1, Optional ByVal Digits As Integer = 2) As Double
        Dim Factor As Double = 10 ^ Digits
        Select Case Mode
            Case 2 : Return Math.Ceiling(Math.Round(Value * Factor, 6)) / Factor
            Case 3 : Return Math.Floor(Math.Round(Value * Factor, 6)) / Factor
            Case Else : Return Math.Round(Value, Digits, MidpointRounding.AwayFromZero)
        End Select
    End Function

    Public Sub ShowError(ByVal E As ErrObject)
        Console.Error.WriteLine("Error " & E.Number & ": " & E.Description)
        Dim Msg As New MessageBox2(E.Description, "Error", MessageBox2.MessageIcons.Exclamation)
        Msg.ShowDialog()
    End Sub

    Public Sub ShowWait(ByVal Wait As Waiting, ByVal Show As Boolean, Optional ByVal Message As String = "Please wait...")
        If Not Show Then _Busy = False
        If Wait IsNot Nothing Then Wait.ShowMessage(Show, Message)
    End Sub

    Public Sub DisplayStatusMessage(ByVal Message As String, ByVal StatusLabel As Label, ByVal MessageColor As Color, ByVal Beep As Boolean)
        StatusLabel.Text = Message
        StatusLabel.ForeColor = MessageColor
        If Beep Then Microsoft.VisualBasic.Beep()
    End Sub

    ''' <summary>False (with the message shown) when the box is empty, or holds no letter or digit for ALPHANUMERIC.</summary>
    Public Function ValidateTextInput(ByVal Box As TextBox, ByVal Message As String, ByVal StatusLabel As Label, Optional ByVal Input As InputType = InputType.ANY) As Boolean
        Dim Value As String = Box.Text.Trim
        If Value = "" OrElse (Input = InputType.ALPHANUMERIC AndAlso Not Value.Any(AddressOf Char.IsLetterOrDigit)) Then
            DisplayStatusMessage(Message, StatusLabel, Color.Red, True)
            Box.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>Lets the user pick a new date for the label (starting from the date in its Tag or Text); True when it
    ''' changed, with the label's Text and Tag set to the new date.</summary>
    Public Function ModifyDate(ByVal DateLabel As Label, Optional ByVal AllowPastDate As Boolean = True) As Boolean
        Dim Value As Date
        If Not (IsDate(DateLabel.Tag) AndAlso Date.TryParse(DateLabel.Tag.ToString, Value)) AndAlso
           Not Date.TryParse(DateLabel.Text, CultureInfo.InvariantCulture, DateTimeStyles.None, Value) Then Value = Now.Date
        If Not DatePicker.Pick(Value) Then Return False
        DateLabel.Text = FormatText(Value)
        DateLabel.Tag = Value
        Return True
    End Function

    Public Sub UpdateAccessLog(ByVal KeyID As String, ByVal UserInfoAutoID As Object, ByVal AuthenticationSignature As Object)
        DB.Run("INSERT INTO ST_AccessLog (KeyID, UserInfoAutoID, AuthenticationSignature, AccessDateTime) VALUES (@p0, @p1, @p2, GETDATE())", KeyID, UserInfoAutoID, AuthenticationSignature)
    End Sub

    Public Function GetYearID(ByVal Value As Date, Optional ByVal Kind As DateTypes = DateTypes.YearID) As String
        Return Value.Year.ToString
    End Function

    Private Function FileInEnvironment(ByVal FileName As String) As String
        If Path.IsPathRooted(FileName) Then Return FileName
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Environment", FileName)
    End Function

    Public Function ReadFile(ByVal FileName As String, ByVal Delimiter As String) As String()
        Return File.ReadAllText(FileInEnvironment(FileName)).Split(New String() {Delimiter}, StringSplitOptions.None)
    End Function

    Public Sub WriteFile(ByVal FileName As String, ByVal Text As String, ByVal Overwrite As Boolean)
        If Overwrite Then File.WriteAllText(FileInEnvironment(FileName), Text) Else File.AppendAllText(FileInEnvironment(FileName), Text)
    End Sub

    Public Function FormatString(ByVal Value As String) As String
        Return StrConv(Value, VbStrConv.ProperCase)
    End Function

    ''' <summary>The program's folder, ending with a separator (callers append file names).</summary>
    Public Function GetApplicationPath() As String
        Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
    End Function

    Public Function ValideteEmailAddress(ByVal Address As String) As Boolean
        Return Text.RegularExpressions.Regex.IsMatch(Address, "^[^@\s]+@[^@\s]+\.[^@\s]+$")
    End Function

    ''' <summary>Asks for a super administrator's sign-in.</summary>
    Public Function AskSAAuthentication() As Boolean
        Dim Auth As New Authentication(0, True)
        Auth.ShowDialog()
        Return Auth.GetResults.ReturnType = MyReturnType.Permitted
    End Function
End Module
