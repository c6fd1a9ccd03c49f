Public Class frmSecondDisplay
    ' Columns of grd that frmFullPOS writes (frmFullPOS.ItemLoad.vb SecondDisplayAdd/Update): 1 item name,
    ' 2 qty, 4 rate, 12 (groAmt) tax amount, 13 (DisPer) net amount. Rows follow the bill grid row
    ' for row: row 0 header, last row blank.

    Private Sub frmSecondDisplay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' A customer display, not an MDI child: maximised on the second screen when there is one.
    ''' Starts on the welcome page; frmFullPOS turns to the bill page when it adds an item.
    ''' </summary>
    Private Sub frmSecondDisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For c As Integer = 0 To grd.Cols - 1
            grd.Column(c).Visible = (c = 1 Or c = 2 Or c = 4 Or c = 12 Or c = 13)
        Next
        grd.Cell(0, 1).Text = "Item"
        grd.Cell(0, 2).Text = "Qty"
        grd.Cell(0, 4).Text = "Rate"
        grd.Cell(0, 12).Text = "Tax"
        grd.Cell(0, 13).Text = "Amount"
        grd.Column(2).Width = 90
        grd.Column(4).Width = 110
        grd.Column(12).Width = 110
        grd.Column(13).Width = 130
        lblWelcome.Text = "Welcome" & vbCrLf & GCompanyName
        tabMain.SelectedIndex = 1
        If Screen.AllScreens.Length > 1 Then
            For Each s As Screen In Screen.AllScreens
                If Not s.Primary Then
                    Me.Location = s.WorkingArea.Location
                    Me.WindowState = FormWindowState.Maximized
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The item name column takes the width the other columns leave.
    ''' </summary>
    Private Sub grd_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.Resize
        grd.Column(1).Width = Math.Max(150, grd.Width - 90 - 110 - 110 - 130 - 25)
    End Sub
End Class
