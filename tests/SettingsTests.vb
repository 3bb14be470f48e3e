''' <summary>Job 11 (and the start of job 1): the settings screen writes Settings.ini, which is read at start.</summary>
<Collection("Program")>
Public Class SettingsTests

    ''' <summary>
    ''' This test saves a folder and a printer, reads both keys back from Settings.ini, then clears
    ''' the globals and reopens the settings screen to show the values come from the file.
    ''' </summary>
    <Fact>
    Public Sub SavedSettingsAreInSettingsIniAndReadAtTheNextStart()
        Ui.Run(Sub()
                   Dim menu As frmMain = StartMenu()
                   menu.CmdBtnConfig.PerformClick()
                   Dim config As frmConfig = Opened(Of frmConfig)()
                   ' Opening the settings screen hides the menu; saving shows it again.
                   Assert.False(menu.Visible)
                   config.TxtBoxFolder.Text = Chart.Folder
                   config.TxtBoxPrinter.Text = "TestPrinter"
                   ' Saving makes the file when the user data folder has none yet.
                   IO.File.Delete(IO.Path.Combine(clsDataPath.UserAppDataPath, "Settings.ini"))
                   Ui.Answer(DialogResult.OK)
                   config.CmdBtnSave.PerformClick()
                   ' Saving shows exactly one dialog, answered with OK.
                   Assert.Single(Ui.Dialogs)
                   Assert.True(config.IsDisposed)
                   Assert.True(menu.Visible)
                   Assert.Equal(Chart.Folder, gcReadIniData("Settings.ini", False, "SystemInfo", "SaveDataPath", ""))
                   Assert.Equal("TestPrinter", gcReadIniData("Settings.ini", False, "SystemInfo", "DefultPrinter", ""))
                   ' A key that is not in the section returns the default passed as the last
                   ' argument.
                   Assert.Equal("none", gcReadIniData("Settings.ini", False, "SystemInfo", "NoSuchKey", "none"))

                   ' Without clearing these globals, the reopened screen could show values left in
                   ' memory rather than values read from the file.
                   gcSavePath = ""
                   gcPrinter = ""
                   StartMenu().CmdBtnConfig.PerformClick()
                   Assert.Equal(Chart.Folder, Opened(Of frmConfig)().TxtBoxFolder.Text)
                   Assert.Equal("TestPrinter", Opened(Of frmConfig)().TxtBoxPrinter.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub BrowseButtonsFillTheBoxesFromTheFolderAndPrinterDialogs()
        Ui.Run(Sub()
                   StartMenu().CmdBtnConfig.PerformClick()
                   Dim config As frmConfig = Opened(Of frmConfig)()
                   config.TxtBoxFolder.Text = Chart.Folder
                   config.TxtBoxPrinter.Text = ""
                   Ui.Answer(DialogResult.OK)
                   config.CmdBtnBrowseFolder.PerformClick()
                   Ui.Answer(DialogResult.OK)
                   config.CmdBtnBrowsePrinter.PerformClick()
                   ' Each browse button opens one modal dialog, so two dialogs are answered.
                   Assert.Equal(2, Ui.Dialogs.Count)
                   Assert.Equal(Chart.Folder, config.TxtBoxFolder.Text)
                   ' The folder box keeps Chart.Folder, and the printer box gets TestPrinter from
                   ' the printer dialog.
                   Assert.Equal("TestPrinter", config.TxtBoxPrinter.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelAsksAndAfterNoTheCloseBoxAsksToEndTheProgram()
        Ui.Run(Sub()
                   Dim menu As frmMain = StartMenu()
                   Dim before As String = gcPrinter
                   menu.CmdBtnConfig.PerformClick()
                   Ui.Pump()
                   Dim config As frmConfig = Opened(Of frmConfig)()
                   config.TxtBoxPrinter.Text = "OtherPrinter"

                   ' Answering No to the return-to-menu question keeps the settings screen open.
                   Ui.Answer(DialogResult.No)
                   config.CmdBtnCancel.PerformClick()
                   Assert.Contains("初期メニュー画面に戻ってもよろしいですか？", Ui.Dialogs(0))
                   Assert.False(config.IsDisposed)

                   Ui.Answer(DialogResult.Yes)
                   ' Closing the window directly asks a different question, whether to end the
                   ' program; Yes ends it.
                   config.Close()
                   Assert.Contains("終了してもよろしいですか？", Ui.Dialogs(1))
                   Assert.Equal(2, Ui.Dialogs.Count)
                   ' The printer typed into the box was never saved, so gcPrinter is unchanged.
                   Assert.Equal(before, gcPrinter)
                   ' The menu is disposed only after more messages run, so the test pumps for up
                   ' to 5 seconds.
                   Assert.True(Ui.WaitFor(Function() menu.IsDisposed))
               End Sub)
    End Sub

End Class
