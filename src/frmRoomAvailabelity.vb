' Shows a room-availability table passed to the constructor: the constructor skins the controls
' and keeps the table, Load binds it to the grid and colours rows with no free rooms, and Escape
' or the exit label closes the form.
Imports LiveLineD20.DLLObjects
Imports LiveLineD20.LiveLine20Functions
Public Class frmRoomAvailabelity
  Private _dtRoomavailabelChart As DataTable

  ''' <summary>
  ''' The table is only stored here; binding to the grid waits for Load.
  ''' </summary>
  Public Sub New(Optional ByVal MyDataTable As DataTable = Nothing)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()
    ApplySkin()
    ' Add any initialization after the InitializeComponent() call.
    _dtRoomavailabelChart = MyDataTable
  End Sub

  Private Sub ApplySkin()
    Skin.SkinForm(Me)
    Skin.SkinPanel(pnlMain)
    Skin.SkinTitle(lblTitle)
    Skin.SkinGrid(dgvRoomAvailabilityChart)
    Skin.SkinCellHeader(lblDate)
    Skin.SkinCellHeader(lblAvailabelRoom)
    Skin.SkinCellHeader(lblCategory)
  End Sub

  Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    Try
      ' An empty table leaves the grid unbound; with no table passed, reading Rows throws and
      ' control goes to the Catch.
      If _dtRoomavailabelChart.Rows.Count = 0 Then Exit Sub
      dgvRoomAvailabilityChart.DataSource = _dtRoomavailabelChart
      Dim intRoom As Integer = 0
      For Each ObjRow As DataGridViewRow In dgvRoomAvailabilityChart.Rows
        ' Val reads the leading number, so "3" gives 3, while text that does not start with a
        ' number gives 0 and that row is coloured too.
        intRoom = Val(ObjRow.Cells("colAvailableRooms").Value)
        If intRoom = 0 Then ObjRow.DefaultCellStyle.BackColor = MyRed
      Next
    Catch ex As Exception
      ShowError(Err)
    End Try
  End Sub

  Private Sub KeyOperations(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    Try
      Select Case e.KeyCode
        Case (e.Modifiers = Keys.Control) And Keys.Q, Keys.Escape
          Me.Close()
      End Select
    Catch ex As Exception
    End Try
  End Sub

  Private Sub FormClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.Click
    Me.Close()
  End Sub
End Class
