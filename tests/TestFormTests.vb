Imports System.Reflection

<Collection("Program")>
Public Class TestFormTests
    <Fact>
    Public Sub TheTestFormsCalendarCellTakesADate()
        ' Only one Test form may be open, since Single fails otherwise, so each test closes its
        ' own.
        Ui.Main.TestToolStripMenuItem.PerformClick()
        Ui.Pump()
        Dim f As Test = Ui.Main.MdiChildren.OfType(Of Test).Single()
        Assert.Equal(2, f.grd.Rows)
        ' The user opens the cell's editor and picks a date; moving to another cell commits it.
        f.grd.Cell(1, 3).SetFocus()
        ' BeginEdit is not public, so it is called by reflection to open the cell's editor as a
        ' user would.
        f.grd.GetType().GetMethod("BeginEdit", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.grd, Nothing)
        ' The editor is the one visible DateTimePicker among the grid's controls.
        Dim picker As DateTimePicker = f.grd.Controls.OfType(Of DateTimePicker).Single(Function(d) d.Visible)
        picker.Value = New Date(2026, 5, 17)
        f.grd.Cell(1, 1).SetFocus()
        Assert.Equal(New Date(2026, 5, 17).ToShortDateString(), f.grd.Cell(1, 3).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub LettersTypedIntoTheGridGoToTheCellNotTheMainMenu()
        Ui.Main.TestToolStripMenuItem.PerformClick()
        Ui.Pump()
        Dim f As Test = Ui.Main.MdiChildren.OfType(Of Test).Single()
        f.grd.Cell(1, 1).SetFocus()
        ' "t" is the mnemonic of the Transactions and Tools menus.
        Ui.Type("tea")
        ' Neither menu's drop-down may open; that the letters reached the cell is checked after
        ' focus moves on.
        Assert.False(Ui.Main.TransactionsToolStripMenuItem.DropDown.Visible OrElse Ui.Main.ToolsToolStripMenuItem.DropDown.Visible)
        f.grd.Cell(1, 2).SetFocus()
        Assert.Equal("tea", f.grd.Cell(1, 1).Text)
        f.Close()
    End Sub
End Class
