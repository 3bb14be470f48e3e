Imports System.IO

''' <summary>Jobs 2, 3, 7 and 8: opening, creating and saving charts from the menu and the edit screen.</summary>
<Collection("Program")>
Public Class ChartFileTests

    ''' <summary>
    ''' Opening the sample chart gives option 1 a benefit of 0.4 × 10 + 0.3 × 4 = 5.20 and a harm of
    ''' 0.4 × 2 + 0.1 × 6 = 1.40, so the difference is 3.80. Group A's weight 0.4 makes its grid
    ''' column 0.4 × 500 = 200 pixels wide.
    ''' </summary>
    <Fact>
    Public Sub ChosenChartOpensInTheEditScreenWithItsValues()
        Ui.Run(Sub()
                   Dim edit As frmEdit = OpenChart(Chart.Write("open.csv", Chart.SampleLines()))
                   Assert.Empty(Ui.Dialogs)
                   ' While the edit screen is open, no message has appeared and the menu is
                   ' hidden.
                   Assert.False(Menu().Visible)
                   Assert.Equal("所見です", edit.txtShoken.Text)
                   Assert.Equal("手術", edit.txtTaisho1.Text)
                   Assert.Equal("放射線", edit.txtTaisho4.Text)
                   Assert.Equal("生存", edit.TxtBoxShikkanNameA.Text)
                   Assert.Equal("コメントA1", edit.txtComment1A.Text)
                   Assert.Equal("0.40", edit.TxtBoxKakuritsuA.Text)
                   Assert.Equal("10", edit.TxtBoxTaisyo1ARieki.Text)
                   Assert.Equal("6", edit.TxtBoxTaisyo1DFurieki.Text)
                   Assert.Equal("　利益 (5.20)", edit.lblTaisyo1Rieki.Text)
                   Assert.Equal("不利益 (1.40)", edit.lblTaisyo1Furieki.Text)
                   Assert.Equal("【差＝3.80】", edit.lblTaisyo1Sa.Text)
                   Assert.Equal(200, edit.FpSpdGraph1_Sheet1.GetColumnWidth(0))
               End Sub)
    End Sub

    ''' <summary>
    ''' Each fault must stop loading with exactly one message and leave the menu showing. The faults
    ''' are seven lines instead of eight, a fourth line of only 13 fields because the final comment
    ''' is dropped, and a path that is never written.
    ''' </summary>
    <Theory>
    <InlineData("rows", "読み込むファイルの行数が正しくありません。")>
    <InlineData("fields", "4行目の項目数が正しくありません。")>
    <InlineData("missing", "ファイルが見つかりません。")>
    Public Sub WrongChartFileGivesItsMessageAndStaysOnTheMenu(ByVal fault As String, ByVal message As String)
        Dim lines As String() = Chart.SampleLines()
        ' The missing case keeps this path, while the other two cases overwrite it with a file
        ' they write.
        Dim file As String = Path.Combine(Chart.Folder, "missing.csv")
        If fault = "rows" Then file = Chart.Write("rows.csv", lines.Take(7).ToArray())
        If fault = "fields" Then
            lines(3) = """生存"",0.4,10,2,""コメントA1"",5,0,"""",0,3,"""",1,1"
            file = Chart.Write("fields.csv", lines)
        End If
        Ui.Run(Sub()
                   ' The OK answer is queued before opening, so the message that loading shows is
                   ' closed by it.
                   Ui.Answer(DialogResult.OK)
                   Dim edit As frmEdit = OpenChart(file)
                   Assert.Null(edit)
                   Assert.True(Menu().Visible)
                   Assert.Single(Ui.Dialogs)
                   Assert.Contains(message, Ui.Dialogs(0))
               End Sub)
    End Sub

    ''' <summary>
    ''' Unquoted fields are split the same way as quoted ones. The empty third field reads as a
    ''' benefit of 0, and the trailing comma yields a fourteenth field, an empty comment for option
    ''' 4.
    ''' </summary>
    <Fact>
    Public Sub FieldsWrittenWithoutQuotesOpenWithEmptyScoresAsZeroAndAnEmptyLastComment()
        Dim lines As String() = Chart.SampleLines()
        lines(3) = "生存,0.4,,2,コメントA1,5,0,,0,3,,1,1,"
        Ui.Run(Sub()
                   Dim edit As frmEdit = OpenChart(Chart.Write("plain.csv", lines))
                   Assert.Empty(Ui.Dialogs)
                   Assert.Equal("生存", edit.TxtBoxShikkanNameA.Text)
                   Assert.Equal("0", edit.TxtBoxTaisyo1ARieki.Text)
                   Assert.Equal("2", edit.TxtBoxTaisyo1AFurieki.Text)
                   Assert.Equal("コメントA1", edit.txtComment1A.Text)
                   Assert.Equal("1", edit.TxtBoxTaisyo4AFurieki.Text)
                   Assert.Equal("", edit.txtComment4A.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' A new chart gives each of the five groups weight 0.20, so each column is 0.2 × 500 = 100
    ''' pixels wide.
    ''' </summary>
    <Fact>
    Public Sub NewChartOpensEmptyWithEveryWeightAtAFifth()
        Ui.Run(Sub()
                   StartMenu().CmdBtnNew.PerformClick()
                   ' Pending messages are pumped so that the edit screen opened by the click can
                   ' be found.
                   Ui.Pump()
                   Dim edit As frmEdit = Opened(Of frmEdit)()
                   For Each letter As String In {"A", "B", "C", "D", "E"}
                       Assert.Equal("0.20", edit.Controls.Find("TxtBoxKakuritsu" & letter, True)(0).Text)
                       Assert.Equal("", edit.Controls.Find("TxtBoxShikkanName" & letter, True)(0).Text)
                   Next
                   Assert.Equal("0", edit.TxtBoxTaisyo1ARieki.Text)
                   Assert.Equal("", edit.txtTaisho1.Text)
                   Assert.Equal(100, edit.FpSpdGraph1_Sheet1.GetColumnWidth(4))
               End Sub)
    End Sub

    ''' <summary>
    ''' Typed changes pass through the save dialog and are read back with gblReadData, whose arrays
    ''' are zero-based. So cName(1) is the second option or group, and tShikkan(4).cComment(2) is
    ''' group E's third comment.
    ''' </summary>
    <Fact>
    Public Sub SavedChartKeepsWhatWasTypedAndShowsInTheMenu()
        Dim target As String = Path.Combine(Chart.Folder, "saved.csv")
        ' Deleting the file first makes sure that what is read back was written by this save.
        File.Delete(target)
        Ui.Run(Sub()
                   Dim edit As frmEdit = OpenChart(Chart.Write("tosave.csv", Chart.SampleLines()))
                   edit.txtShoken.Text = "新しい所見"
                   edit.txtTaisho2.Text = "新しい対処"
                   edit.txtComment3E.Text = "コメント3E"
                   TypeAndEnter(edit.TxtBoxShikkanNameB, "生活")
                   ' Two answers are queued in order: the save dialog gets the path, then the
                   ' completion message gets OK, which is why that message is Dialogs(1).
                   Ui.Answer(Sub(dialog) SaveAs(dialog, target))
                   Ui.Answer(DialogResult.OK)
                   edit.CmdBtnSave.PerformClick()
                   Assert.Contains("保存処理が完了しました。", Ui.Dialogs(1))
                   Assert.Equal(target, Menu().TxtBoxFileName.Text)

                   Dim saved As tEditData = Nothing
                   ' saved is a structure, and Initialize sets up its arrays before gblReadData
                   ' fills them.
                   saved.Initialize()
                   Assert.True(gblReadData(target, saved))
                   Assert.Equal("新しい所見", saved.cShoken)
                   Assert.Equal("新しい対処", saved.tTaishoH.cName(1))
                   Assert.Equal("コメント3E", saved.tShikkan(4).cComment(2))
                   Assert.Equal("生活", saved.tShikkanH.cName(1))
                   Assert.Equal(10, saved.tShikkan(0).iRieki(0))
                   Assert.Equal(0.4, saved.tShikkanH.dPerc(0))
               End Sub)
        ' Reading the raw file as Shift-JIS checks that the saved text is stored in that encoding.
        Assert.Contains("新しい所見", File.ReadAllText(target, Text.Encoding.GetEncoding("Shift_JIS")))
    End Sub

    ''' <summary>Answers a save dialog: types the file name and presses its save button.</summary>
    Private Sub SaveAs(ByVal dialog As Form, ByVal file As String)
        ' Every combo box in the dialog gets the path, the file name box among them.
        For Each box As ComboBox In dialog.Controls.OfType(Of ComboBox)()
            box.Text = file
        Next
        ' Only a button with no DialogResult whose text contains Save is pressed, so buttons that
        ' close the dialog with a result are never chosen.
        Ui.Buttons(dialog).First(Function(b) b.DialogResult = DialogResult.None AndAlso b.Text.Contains("Save")).PerformClick()
    End Sub

End Class
