' Keeps ten on/off flags in memory and saves them to a text file, one flag per line in Setting1 to
' Setting10 order. The constructor reads the file through ReadFile and hands any lines to
' SetValues, which switches on each flag whose line reads TRUE. When the file gives nothing, every
' flag stays False. The setters change only the fields, so callers must call UpdateSettings to
' write changes back. Errors in each step are caught and passed to ShowError instead of being
' raised.
Imports LiveLineD20.LiveLine20Functions

Public Class DravoNixEnvironment
    ''' <summary>
    ''' The same name is used for reading in New and writing in UpdateSettings, so changing it moves
    ''' both.
    ''' </summary>
    Private _FileName As String = "Environment.Setting"
    ''' <summary>
    ''' Every flag starts False. Loading can only switch flags on, so a missing line, or one that
    ''' does not read TRUE, leaves the flag False.
    ''' </summary>
    Private _Setting1 As Boolean = False
    Private _Setting2 As Boolean = False
    Private _Setting3 As Boolean = False
    Private _Setting4 As Boolean = False
    Private _Setting5 As Boolean = False
    Private _Setting6 As Boolean = False
    Private _Setting7 As Boolean = False
    Private _Setting8 As Boolean = False
    Private _Setting9 As Boolean = False
    Private _Setting10 As Boolean = False

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
#Region "Properties"

    Public Property Setting1() As Boolean
        Get
            Return _Setting1
        End Get
        Set(ByVal Value As Boolean)
            _Setting1 = Value
        End Set
    End Property

    Public Property Setting2() As Boolean
        Get
            Return _Setting2
        End Get
        Set(ByVal Value As Boolean)
            _Setting2 = Value
        End Set
    End Property

    Public Property Setting3() As Boolean
        Get
            Return _Setting3
        End Get
        Set(ByVal Value As Boolean)
            _Setting3 = Value
        End Set
    End Property

    Public Property Setting4() As Boolean
        Get
            Return _Setting4
        End Get
        Set(ByVal Value As Boolean)
            _Setting4 = Value
        End Set
    End Property

    Public Property Setting5() As Boolean
        Get
            Return _Setting5
        End Get
        Set(ByVal Value As Boolean)
            _Setting5 = Value
        End Set
    End Property

    Public Property Setting6() As Boolean
        Get
            Return _Setting6
        End Get
        Set(ByVal Value As Boolean)
            _Setting6 = Value
        End Set
    End Property

    Public Property Setting7() As Boolean
        Get
            Return _Setting7
        End Get
        Set(ByVal Value As Boolean)
            _Setting7 = Value
        End Set
    End Property

    Public Property Setting8() As Boolean
        Get
            Return _Setting8
        End Get
        Set(ByVal Value As Boolean)
            _Setting8 = Value
        End Set
    End Property

    Public Property Setting9() As Boolean
        Get
            Return _Setting9
        End Get
        Set(ByVal Value As Boolean)
            _Setting9 = Value
        End Set
    End Property

    Public Property Setting10() As Boolean
        Get
            Return _Setting10
        End Get
        Set(ByVal Value As Boolean)
            _Setting10 = Value
        End Set
    End Property

#End Region
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
#Region "Global Oprations"

    Public Sub New()
        Try
            ' ReadFile is given NewLine as its separator, so each array element should hold one
            ' flag's text, and its position decides which flag it sets.
            Dim DataString As String() = LiveLineD20.LiveLine20Functions.ReadFile(_FileName, ControlChars.NewLine)
            ' Nothing and an empty array both mean there is nothing to load. ResetValues then
            ' leaves all flags False, the same as their initializers.
            If DataString Is Nothing Then
                ResetValues()
                Exit Sub
            End If

            If DataString.Length = 0 Then
                ResetValues()
                Exit Sub
            End If

            SetValues(DataString)
        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    Private Sub ResetValues()
        Try
            _Setting1 = False

            _Setting2 = False

            _Setting3 = False

            _Setting4 = False

            _Setting5 = False

            _Setting6 = False

            _Setting7 = False

            _Setting8 = False

            _Setting9 = False

            _Setting10 = False

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Reads positions 0 to 9 in order and compares each trimmed, upper-cased line with TRUE, so
    ''' True, true and " TRUE " all count. An array with fewer than ten elements throws at the first
    ''' missing index, and the error goes to ShowError. Flags already read keep their values: with
    ''' three lines, only Setting1 to Setting3 can be on.
    ''' </summary>
    Private Sub SetValues(ByVal MyString As String())
        Try
            If MyString(0).ToString.ToUpper.Trim = "TRUE" Then _Setting1 = True
            If MyString(1).ToString.ToUpper.Trim = "TRUE" Then _Setting2 = True
            If MyString(2).ToString.ToUpper.Trim = "TRUE" Then _Setting3 = True
            If MyString(3).ToString.ToUpper.Trim = "TRUE" Then _Setting4 = True
            If MyString(4).ToString.ToUpper.Trim = "TRUE" Then _Setting5 = True
            If MyString(5).ToString.ToUpper.Trim = "TRUE" Then _Setting6 = True
            If MyString(6).ToString.ToUpper.Trim = "TRUE" Then _Setting7 = True
            If MyString(7).ToString.ToUpper.Trim = "TRUE" Then _Setting8 = True
            If MyString(8).ToString.ToUpper.Trim = "TRUE" Then _Setting9 = True
            If MyString(9).ToString.ToUpper.Trim = "TRUE" Then _Setting10 = True

        Catch ex As Exception
            ShowError(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the flags in the order SetValues reads them. A Boolean joined to a String becomes
    ''' True or False, which SetValues reads back through its case-insensitive check, so the file
    ''' round-trips. For example, with only Setting2 on, the lines are False, True, then eight
    ''' False.
    ''' </summary>
    Public Sub UpdateSettings()
        Try
            Dim _Text As String
            _Text = _Setting1
            _Text = _Text & ControlChars.NewLine & _Setting2
            _Text = _Text & ControlChars.NewLine & _Setting3
            _Text = _Text & ControlChars.NewLine & _Setting4
            _Text = _Text & ControlChars.NewLine & _Setting5
            _Text = _Text & ControlChars.NewLine & _Setting6
            _Text = _Text & ControlChars.NewLine & _Setting7
            _Text = _Text & ControlChars.NewLine & _Setting8
            _Text = _Text & ControlChars.NewLine & _Setting9
            _Text = _Text & ControlChars.NewLine & _Setting10

            ' Trim removes only leading and trailing whitespace, so the NewLine separators between
            ' values stay.
            LiveLineD20.LiveLine20Functions.WriteFile(_FileName, _Text.Trim, True)
        Catch ex As Exception
            ShowError(Err)
        End Try

    End Sub

#End Region
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
End Class
