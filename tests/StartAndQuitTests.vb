Imports System.IO

''' <summary>Jobs 1 and 12: the menu starts with its data files, work folder and print object; quitting asks.</summary>
<Collection("Program")>
Public Class StartAndQuitTests

    <Fact>
    Public Sub MenuStartsWithDataFilesWorkFolderAndPrintObject()
        Ui.Run(Sub()
                   Dim menu As frmMain = StartMenu()
                   ' Starting the menu raises no dialog. It leaves Settings.ini, the form file,
                   ' the gcTempPath folder and goCoRepObj in place.
                   Assert.Empty(Ui.Dialogs)
                   Assert.True(menu.Visible)
                   Assert.True(File.Exists(Path.Combine(clsDataPath.UserAppDataPath, "Settings.ini")))
                   Assert.True(File.Exists(Path.Combine(clsDataPath.UserAppDataPath, "診療選択肢表.cfx")))
                   Assert.True(Directory.Exists(gcTempPath))
                   Assert.NotNull(goCoRepObj)
               End Sub)
    End Sub

    <Fact>
    Public Sub QuitAsksAndYesDeletesTheWorkFolder()
        Ui.Run(Sub()
                   Dim menu As frmMain = StartMenu()
                   ' The answer is queued before the click because the question is modal and the
                   ' timer answers it. No keeps the menu open; Yes disposes it and removes
                   ' gcTempPath.
                   Ui.Answer(DialogResult.No)
                   menu.CmdBtnEnd.PerformClick()
                   Assert.Contains("終了してもよろしいですか？", Ui.Dialogs(0))
                   Assert.True(menu.Visible)

                   Ui.Answer(DialogResult.Yes)
                   menu.CmdBtnEnd.PerformClick()
                   Assert.True(menu.IsDisposed)
                   Assert.False(Directory.Exists(gcTempPath))
               End Sub)
    End Sub

End Class
