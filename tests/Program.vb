Imports System.Linq

''' <summary>The program's windows, reached the way the program itself reaches them.</summary>
Friend Module Program

    ''' <summary>The menu (My.Forms' default instance, which the edit and settings screens show again).</summary>
    Public Function Menu() As frmMain
        Return WindowsApplication1.My.MyProject.Forms.frmMain
    End Function

    ''' <summary>Starts the menu as at start, with no other window of the program open.</summary>
    Public Function StartMenu() As frmMain
        CloseAll()
        Dim f As frmMain = Menu()
        f.Show()
        Ui.Pump()
        Return f
    End Function

    ''' <summary>Closes every window of the program as a forced quit does (no questions).</summary>
    Public Sub CloseAll()
        gblQuitFlg = True
        ' Owned windows first: Mono fails to finalize one whose owner was disposed before it.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().OrderBy(Function(w) w.Owner Is Nothing).ToList()
            If f.GetType().Assembly Is GetType(frmMain).Assembly Then f.Close()
        Next
        gblQuitFlg = False
    End Sub

    ''' <summary>The open window of this type, if any.</summary>
    Public Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().SingleOrDefault()
    End Function

    ''' <summary>Opens a chart file from the menu (選択) and returns the edit screen.</summary>
    Public Function OpenChart(ByVal file As String) As frmEdit
        Dim menu As frmMain = StartMenu()
        menu.TxtBoxFileName.Text = file
        menu.CmdBtnSelect.PerformClick()
        Ui.Pump()
        Return Opened(Of frmEdit)()
    End Function

    ''' <summary>Raises a protected event method of a control, as Windows does for user input.</summary>
    Public Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance,
                                   Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>Types the text into the box and presses Enter.</summary>
    Public Sub TypeAndEnter(ByVal box As TextBox, ByVal text As String)
        box.Text = text
        Raise(box, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

End Module

''' <summary>All tests share the program's windows and globals, so they run as one collection.</summary>
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramWindows)
End Class

''' <summary>Closes the program's windows when the tests are done.</summary>
Public Class ProgramWindows
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(AddressOf CloseAll)
    End Sub
End Class
