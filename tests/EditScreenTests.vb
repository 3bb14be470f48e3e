''' <summary>Jobs 4, 5, 6 and 10: scoring by grid and by typing, weights, and leaving the edit screen.</summary>
<Collection("Program")>
Public Class EditScreenTests

    ''' <summary>The middle of a grid cell, from the sizes the sheet holds.</summary>
    Private Function CellPoint(ByVal edit As frmEdit, ByVal row As Integer, ByVal column As Integer) As Point
        ' The pixel centre of a cell is one pixel in, past both row header columns and the header
        ' row, plus every earlier column's width or row's height and half the cell's own. For
        ' column 1 of the sample chart, x = 1 + headers + 200 + 150 \ 2.
        Dim sheet As FarPoint.Win.Spread.SheetView = edit.FpSpdGraph1_Sheet1
        Dim x As Integer = 1 + sheet.RowHeader.Columns.Get(0).Width + sheet.RowHeader.Columns.Get(1).Width + sheet.GetColumnWidth(column) \ 2
        For c As Integer = 0 To column - 1
            x += sheet.GetColumnWidth(c)
        Next
        Dim y As Integer = 1 + sheet.ColumnHeader.Rows.Get(0).Height + sheet.GetRowHeight(row) \ 2
        For r As Integer = 0 To row - 1
            y += sheet.GetRowHeight(r)
        Next
        Return New Point(x, y)
    End Function

    ''' <summary>
    ''' The grid's named mouse handler is raised with a single left-button event at the point,
    ''' standing in for real input.
    ''' </summary>
    Private Sub Mouse(ByVal edit As frmEdit, ByVal method As String, ByVal at As Point)
        Raise(edit.FpSpdGraph1, method, New MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0))
    End Sub

    ''' <summary>
    ''' A press and a release on the same point with no move in between make a plain click.
    ''' </summary>
    Private Sub ClickCell(ByVal edit As frmEdit, ByVal row As Integer, ByVal column As Integer)
        Mouse(edit, "OnMouseDown", CellPoint(edit, row, column))
        Mouse(edit, "OnMouseUp", CellPoint(edit, row, column))
    End Sub

    ''' <summary>
    ''' Row 15 in column 1 scores group B's benefit for option 1 as 5, so the benefit total becomes
    ''' 0.4 × 10 + 0.3 × 5 = 5.50. The bar fills that cell but not row 14 above it, and clicking the
    ''' same value again clears it to 0.
    ''' </summary>
    <Fact>
    Public Sub ClickingTheUpperHalfSetsTheBenefitAgainClearsItAndTheLowerHalfSetsTheHarm()
        Ui.Run(Sub()
                   Dim edit As frmEdit = OpenChart(Chart.Write("click.csv", Chart.SampleLines()))
                   ClickCell(edit, 15, 1)
                   Assert.Equal("5", edit.TxtBoxTaisyo1BRieki.Text)
                   Assert.Equal("　利益 (5.50)", edit.lblTaisyo1Rieki.Text)
                   Assert.Equal(Color.FromArgb(102, 102, 255), edit.FpSpdGraph1_Sheet1.Cells(15, 1).BackColor)
                   Assert.Equal(Color.White, edit.FpSpdGraph1_Sheet1.Cells(14, 1).BackColor)

                   ClickCell(edit, 15, 1)
                   Assert.Equal("0", edit.TxtBoxTaisyo1BRieki.Text)
                   Assert.Equal(Color.White, edit.FpSpdGraph1_Sheet1.Cells(15, 1).BackColor)

                   ' Row 64 lands in option 2's harm rows, giving a harm of 0.3 × 5 = 1.50 against
                   ' a benefit of 0.4 × 5 = 2.00, which leaves 0.50.
                   ClickCell(edit, 64, 1)
                   Assert.Equal("5", edit.TxtBoxTaisyo2BFurieki.Text)
                   Assert.Equal("不利益 (1.50)", edit.lblTaisyo2Furieki.Text)
                   Assert.Equal("【差＝0.50】", edit.lblTaisyo2Sa.Text)
                   Assert.Equal(Color.FromArgb(255, 51, 51), edit.FpSpdGraph1_Sheet1.Cells(64, 1).BackColor)
               End Sub)
    End Sub

    ''' <summary>
    ''' Pressing on row 90 and moving to row 88 of column 2 scores 12, the value of row 88, not of
    ''' the row first pressed.
    ''' </summary>
    <Fact>
    Public Sub DraggingWithTheButtonHeldScoresTheCellMovedInto()
        Ui.Run(Sub()
                   Dim edit As frmEdit = OpenChart(Chart.Write("drag.csv", Chart.SampleLines()))
                   Mouse(edit, "OnMouseDown", CellPoint(edit, 90, 2))
                   Mouse(edit, "OnMouseMove", CellPoint(edit, 88, 2))
                   Mouse(edit, "OnMouseUp", CellPoint(edit, 88, 2))
                   Assert.Equal("12", edit.TxtBoxTaisyo3CRieki.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' The typed 25 is above the maximum and becomes 20, adding 0.1 × 20 to option 1's benefit for
    ''' 5.2 + 2.0 = 7.20, and the full bar reaches row 0.
    ''' </summary>
    <Fact>
    Public Sub TypedScoreIsBroughtIntoRangeAndRedrawsTheGridAndTotals()
        Ui.Run(Sub()
                   Dim edit As frmEdit = OpenChart(Chart.Write("type.csv", Chart.SampleLines()))
                   TypeAndEnter(edit.TxtBoxTaisyo1CRieki, "25")
                   Assert.Equal("20", edit.TxtBoxTaisyo1CRieki.Text)
                   Assert.Equal("　利益 (7.20)", edit.lblTaisyo1Rieki.Text)
                   Assert.Equal(Color.FromArgb(102, 102, 255), edit.FpSpdGraph1_Sheet1.Cells(0, 2).BackColor)

                   ' A letter key press is marked handled, so the box keeps only numeric input.
                   Dim letter As New KeyPressEventArgs("a"c)
                   Raise(edit.TxtBoxTaisyo1CRieki, "OnKeyPress", letter)
                   Assert.True(letter.Handled)
               End Sub)
    End Sub

    <Fact>
    Public Sub DraggingAColumnBorderChangesTheWeightsSnappedAndSummingToOne()
        Ui.Run(Sub()
                   Dim edit As frmEdit = OpenChart(Chart.Write("weights.csv", Chart.SampleLines()))
                   Dim sheet As FarPoint.Win.Spread.SheetView = edit.FpSpdGraph1_Sheet1
                   ' The border point is the right edge of column 0, just past both row header
                   ' columns, at a y inside the grid.
                   Dim border As New Point(sheet.RowHeader.Columns.Get(0).Width + sheet.RowHeader.Columns.Get(1).Width + sheet.GetColumnWidth(0), 40)
                   Mouse(edit, "OnMouseDown", border)
                   ' Moving 52 pixels right makes column 0 252 wide, which snaps to 250, weight
                   ' 0.50. Column 1 gives up those 50 pixels, dropping from 150 to 100, weight
                   ' 0.20, so the widths still sum to 500 and option 1's benefit becomes 0.5 × 10
                   ' + 0.2 × 4 = 5.80.
                   Mouse(edit, "OnMouseMove", New Point(border.X + 52, 40))
                   Mouse(edit, "OnMouseUp", New Point(border.X + 52, 40))
                   Assert.Equal("0.50", edit.TxtBoxKakuritsuA.Text)
                   Assert.Equal("0.20", edit.TxtBoxKakuritsuB.Text)
                   Assert.Equal(250, sheet.GetColumnWidth(0))
                   Assert.Equal(500, Enumerable.Range(0, 5).Sum(Function(c) sheet.GetColumnWidth(c)))
                   Assert.Equal("　利益 (5.80)", edit.lblTaisyo1Rieki.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub TypedWeightIsCappedAtWhatTheEarlierGroupsLeaveAndTheLastGroupTakesTheRest()
        Dim belowOne As String() = Chart.SampleLines()
        ' Lowering group E's weight to 0.05 makes the five weights sum to 0.95.
        belowOne(7) = belowOne(7).Replace(",0.1,", ",0.05,")
        Dim thirds As String() = Chart.SampleLines()
        ' This chart gives groups A, B and C the weights 0.333, 0.333 and 0.334, and gives D and E
        ' nothing.
        thirds(3) = thirds(3).Replace(",0.4,", ",0.333,")
        thirds(4) = thirds(4).Replace(",0.3,", ",0.333,")
        thirds(5) = thirds(5).Replace(",0.1,", ",0.334,")
        thirds(6) = thirds(6).Replace(",0.1,", ",0,")
        thirds(7) = thirds(7).Replace(",0.1,", ",0,")
        Ui.Run(Sub()
                   Dim edit As frmEdit = OpenChart(Chart.Write("weight.csv", Chart.SampleLines()))
                   ' The typed 0.9 in B is capped at 1 − 0.4 = 0.60, width 300, and the later
                   ' group C is left at 0.00.
                   TypeAndEnter(edit.TxtBoxKakuritsuB, "0.9")
                   Assert.Equal("0.60", edit.TxtBoxKakuritsuB.Text)
                   Assert.Equal(300, edit.FpSpdGraph1_Sheet1.GetColumnWidth(1))
                   Assert.Equal("0.00", edit.TxtBoxKakuritsuC.Text)

                   ' Weights that sum below 1: Enter in the last (read-only) box gives it the rest.
                   edit = OpenChart(Chart.Write("short.csv", belowOne))
                   ' E gets 1 − (0.4 + 0.3 + 0.1 + 0.1) = 0.10, while D keeps its 0.10.
                   Raise(edit.TxtBoxKakuritsuE, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                   Assert.Equal("0.10", edit.TxtBoxKakuritsuE.Text)
                   Assert.Equal("0.10", edit.TxtBoxKakuritsuD.Text)
                   Assert.Equal(500, Enumerable.Range(0, 5).Sum(Function(c) edit.FpSpdGraph1_Sheet1.GetColumnWidth(c)))

                   ' The capped weight rounds up past what the earlier column's width leaves.
                   edit = OpenChart(Chart.Write("thirds.csv", thirds))
                   ' The cap is 1 − 0.333 = 0.667, shown as 0.67, and 0.67 × 500 gives the width
                   ' 335.
                   TypeAndEnter(edit.TxtBoxKakuritsuB, "0.9")
                   Assert.Equal("0.67", edit.TxtBoxKakuritsuB.Text)
                   Assert.Equal(335, edit.FpSpdGraph1_Sheet1.GetColumnWidth(1))
               End Sub)
    End Sub

    ''' <summary>
    ''' With the tag 3,1,0,100, 12.34 keeps one decimal and returns 0. By contrast, 1234 has one
    ''' digit more than the tag's first field allows, so it becomes the 100 limit written with one
    ''' decimal and returns 2.
    ''' </summary>
    <Fact>
    Public Sub RangeCheckKeepsTheDecimalsAndBringsTooManyDigitsToTheMaximum()
        Dim box As New TextBox With {.Tag = "3,1,0,100", .Text = "12.34"}
        Assert.Equal(0S, giCheckValRange(box))
        Assert.Equal("12.3", box.Text)
        box.Text = "1234"
        Assert.Equal(2S, giCheckValRange(box))
        Assert.Equal("100.0", box.Text)
    End Sub

    ''' <summary>
    ''' Cancel closes an unchanged chart without asking. After an edit it asks first, and No keeps
    ''' the screen open, while End asks for confirmation and Yes closes both screens.
    ''' </summary>
    <Fact>
    Public Sub CancelAsksOnlyAfterAChangeAndEndEndsTheProgram()
        Dim file As String = Chart.Write("cancel.csv", Chart.SampleLines())
        Ui.Run(Sub()
                   Dim edit As frmEdit = OpenChart(file)
                   edit.CmdBtnCancel.PerformClick()
                   Assert.Empty(Ui.Dialogs)
                   Assert.True(edit.IsDisposed)
                   Assert.True(Menu().Visible)

                   edit = OpenChart(file)
                   ' The main window is held before End so that its disposal can still be checked
                   ' once it has closed.
                   Dim mainWindow As frmMain = Menu()
                   edit.txtTaisho3.Text = "変更"
                   Ui.Answer(DialogResult.No)
                   edit.CmdBtnCancel.PerformClick()
                   Assert.Contains("保存されていないデータがあります。", Ui.Dialogs(0))
                   Assert.False(edit.IsDisposed)

                   Ui.Answer(DialogResult.Yes)
                   edit.CmdBtnEnd.PerformClick()
                   Assert.Contains("終了してもよろしいですか？", Ui.Dialogs(1))
                   Assert.True(edit.IsDisposed)
                   ' The main window's disposal is waited for instead of being asserted straight
                   ' away.
                   Assert.True(Ui.WaitFor(Function() mainWindow.IsDisposed))
               End Sub)
    End Sub

End Class
