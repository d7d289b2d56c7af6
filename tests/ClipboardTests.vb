''' <summary>
''' Tests the copy, paste and undo buttons of the material screen that Start opens, comparing the
''' grid rows with the clipboard text. Button3 copies the selected cells as tab-separated rows.
''' Button4 pastes from the current cell, and Ctrl+V in the grid pastes the same way. Button5 undoes
''' a paste. Each test fills the grid or the clipboard, presses a button, then reads the rows back
''' through Row.
''' </summary>
Public Class ClipboardTests

    <Fact>
    Sub CopyGivesSelectedCellsTabSeparated()
        Dim f4 = Start("3")
        Grid(f4)(1, 0).Value = "1"
        Grid(f4)(2, 0).Value = "2"
        Grid(f4)(1, 1).Value = "3"
        Grid(f4)(2, 1).Value = "4"
        Grid(f4).ClearSelection()
        Grid(f4)(1, 0).Selected = True
        Grid(f4)(2, 0).Selected = True
        Grid(f4)(1, 1).Selected = True
        Grid(f4)(2, 1).Selected = True

        Ctl(Of Button)(f4, "Button3").PerformClick()

        Assert.Equal("1" & vbTab & "2" & vbLf & "3" & vbTab & "4", Clipboard.GetText().Replace(vbCrLf, vbLf))
    End Sub

    <Fact>
    Sub PasteFillsFromCursorAndDropsWhatDoesNotFit()
        Dim f4 = Start("3")
        Grid(f4).CurrentCell = Grid(f4)(4, 1)
        ' Cells split on tabs or commas and rows split on LF or CRLF; pasting from column 4 of row
        ' 1 leaves room for two columns and two rows, so 3 and 6 are dropped.
        Clipboard.SetText("1" & vbTab & "2,3" & vbLf & "4,5" & vbCrLf & "6" & vbLf)
        Ctl(Of Button)(f4, "Button4").PerformClick()

        Assert.Equal(" 1| 0| 0| 0| 0| 0", Row(f4, 0))
        Assert.Equal(" 2| 0| 0| 0|1|2", Row(f4, 1))
        Assert.Equal(" 3| 0| 0| 0|4|5", Row(f4, 2))

        ' Ctrl+V in the grid, over a cell being edited: column 0 is skipped.
        Grid(f4).CurrentCell = Grid(f4)(0, 0)
        Grid(f4).BeginEdit(True)
        Clipboard.SetText("9" & vbTab & "8")
        KdataChange = 0
        ' Calls the grid's protected key handler directly to act as Ctrl+V; the edit ends, the
        ' paste starts at column 1 and KdataChange becomes 1.
        GetType(DataGridView).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(Grid(f4), {New KeyEventArgs(Keys.Control Or Keys.V)})
        Assert.False(Grid(f4).IsCurrentCellInEditMode)
        Assert.Equal(" 1|8| 0| 0| 0| 0", Row(f4, 0))
        Assert.Equal(1, KdataChange)

        Ctl(Of TextBox)(f4, "TextBox1").Text = "abc"
        Assert.Equal("密度が数値ではありません！", MsgText(AddressOf Ctl(Of Button)(f4, "Button4").PerformClick))
        Assert.Equal(" 1|8| 0| 0| 0| 0", Row(f4, 0))

        Clipboard.Clear()
        Assert.Equal("クリップボードのデータ形式が違います！", MsgText(AddressOf Ctl(Of Button)(f4, "Button4").PerformClick))
        Assert.Equal(" 1|8| 0| 0| 0| 0", Row(f4, 0))
    End Sub

    <Fact>
    Sub UndoRestoresTheGridOfThePastedMaterialOnly()
        Dim f4 = Start("2,1")
        Grid(f4)(1, 0).Value = "1"
        Grid(f4).CurrentCell = Grid(f4)(1, 0)
        Clipboard.SetText("5" & vbTab & "6")
        Ctl(Of Button)(f4, "Button4").PerformClick()
        Assert.Equal(" 1|5|6| 0| 0| 0", Row(f4, 0))

        Ctl(Of Button)(f4, "Button5").PerformClick()
        Assert.Equal(" 1|1| 0| 0| 0| 0", Row(f4, 0))

        Ctl(Of Button)(f4, "Button4").PerformClick()
        Ctl(Of Button)(f4, "Button1").PerformClick()
        ' Button1 has moved on to material 2, so undoing material 1's paste is refused.
        Assert.Equal("貼り付けた材料番号が異なります！", MsgText(AddressOf Ctl(Of Button)(f4, "Button5").PerformClick))
        Assert.Equal(" 1| 0| 0| 0| 0| 0", Row(f4, 0))
    End Sub

End Class
