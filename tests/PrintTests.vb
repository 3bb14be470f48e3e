Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>Jobs 9 and 13: the print preview, and the error report of the print job's error paths.</summary>
<Collection("Program")>
Public Class PrintTests

    ''' <summary>The pages of a preview file, each the text between PAGE and ENDPAGE.</summary>
    Private Function Pages(ByVal file As String) As String()
        ' Multiline lets ^ match at every line start, and Singleline lets .*? run across lines.
        ' Because the match is lazy, each page ends at the first line that starts with ENDPAGE. A
        ' file with no such lines gives an empty array, and the length checks below then fail.
        Return Regex.Matches(IO.File.ReadAllText(file), "^PAGE .*?^ENDPAGE", RegexOptions.Multiline Or RegexOptions.Singleline).
            Cast(Of Match)().Select(Function(m) m.Value).ToArray()
    End Function

    <Fact>
    Public Sub PrintShowsATwoPagePreviewOfTheChart()
        Ui.Run(Sub()
                   ' OpenChart first closes every window through StartMenu, so no edit or preview
                   ' window from an earlier test is left over. Opened uses SingleOrDefault, so a
                   ' second preview window would throw.
                   Dim edit As frmEdit = OpenChart(Chart.Write("print.csv", Chart.SampleLines()))
                   edit.CmdBtnPrint.PerformClick()
                   Dim preview As frmPreview = Opened(Of frmPreview)()
                   ' Ui.Dialogs is cleared at the start of each Run, so an empty list here means
                   ' printing opened no modal dialog.
                   Assert.Empty(Ui.Dialogs)
                   Assert.True(preview.Visible)
                   Assert.Equal(7L, preview.CrView1.ShowToolBars)

                   Dim file As String = preview.CrView1.DocumentFileName
                   Assert.StartsWith(gcTempPath, file)
                   ' In the sample chart, page one holds the headers, the values 5.20 and 3.80,
                   ' and a BOX record. Page two repeats the 手術 header and the comment, but not the
                   ' values.
                   Dim page() As String = Pages(file)
                   Assert.Equal(2, page.Length)
                   Assert.Contains("text=手術", page(0))
                   Assert.Contains("text=生存", page(0))
                   Assert.Contains("text=5.20", page(0))
                   Assert.Contains("text=3.80", page(0))
                   Assert.Contains("BOX ", page(0))
                   Assert.Contains("text=コメントA1", page(1))
                   Assert.Contains("text=手術", page(1))
                   Assert.DoesNotContain("text=5.20", page(1))

                   ' Closing the preview disposes it and leaves the edit screen showing.
                   preview.cmdClose.PerformClick()
                   Assert.True(preview.IsDisposed)
                   Assert.True(edit.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' In the field case the form file is rewritten without the txtTaishoSa2 line; in the form case
    ''' it is deleted. Each case expects its own error text and its own trace line in the report.
    ''' </summary>
    <Theory>
    <InlineData("field", "<txtTaishoSa2>フィールド名称未定義", "clsCoRep.Wrap_CoPrintDataField Start")>
    <InlineData("form", "エラー番号：1001" & vbCrLf & "エラー内容：フォームファイル名オープンエラー", "clsCoRep.Wrap_CoINITNAME Start")>
    Public Sub BrokenFormFileEndsInTheErrorReportAndTheNextPrintWorks(ByVal fault As String, ByVal message As String, ByVal trace As String)
        Ui.Run(Sub()
                   Dim edit As frmEdit = OpenChart(Chart.Write("printfail.csv", Chart.SampleLines()))
                   Dim form As String = Path.Combine(clsDataPath.UserAppDataPath, "診療選択肢表.cfx")
                   ' The trailing space in the filter keeps lines whose names only begin with
                   ' txtTaishoSa2.
                   If fault = "field" Then File.WriteAllLines(form, File.ReadAllLines(form).Where(Function(l) Not l.Contains("name=txtTaishoSa2 ")))
                   If fault = "form" Then File.Delete(form)
                   ' The answer is queued before the click because the error report is modal:
                   ' PerformClick returns only after the timer has answered it, and with no answer
                   ' queued it would be cancelled.
                   Ui.Answer(DialogResult.OK)
                   edit.CmdBtnPrint.PerformClick()
                   Assert.Null(Opened(Of frmPreview)())
                   Assert.Contains("処理中にエラーが発生しました。", Ui.Dialogs(0))
                   Assert.Contains(message, Ui.Dialogs(0))
                   Assert.Contains(trace, Ui.Dialogs(0))

                   ' The test expects that after this click the next print again gives a two-page
                   ' preview.
                   Raise(edit.CmdBtnCopyForm, "OnClick", EventArgs.Empty)
                   edit.CmdBtnPrint.PerformClick()
                   Assert.Equal(2, Pages(Opened(Of frmPreview)().CrView1.DocumentFileName).Length)
               End Sub)
    End Sub

End Class
