''' <summary>
''' On load, gives the grid two rows and makes column 3 a calendar cell column.
''' </summary>
Public Class Test

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        grd.Rows = 2
        grd.Column(3).CellType = FlexCell.CellTypeEnum.Calendar
    End Sub
End Class
