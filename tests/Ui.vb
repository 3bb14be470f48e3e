Imports System.Collections.Generic
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Runs test code on one shared UI thread with a message loop, and answers the modal dialogs
''' (MsgBox, file dialogs) that the program opens, so that no test hangs on one.
''' </summary>
Friend Module Ui

    Private PVT_HOST As Form
    Private ReadOnly PVT_LOCK As New Object
    Private ReadOnly PVT_ANSWERS As New Queue(Of Action(Of Form))
    ' Mono keeps a closed dialog undisposed; its finalizer fails once its owner is gone.
    Private ReadOnly PVT_ANSWERED As New List(Of Form)

    ''' <summary>Title and text of every dialog answered since the last Run.</summary>
    Public ReadOnly Dialogs As New List(Of String)

    ''' <summary>Runs the action on the UI thread; its exception is thrown here.</summary>
    Public Sub Run(ByVal action As Action)
        SyncLock PVT_LOCK
            If PVT_HOST Is Nothing Then StartHost()
        End SyncLock
        Dialogs.Clear()
        Dim failure As ExceptionDispatchInfo = Nothing
        PVT_HOST.Invoke(New MethodInvoker(
            Sub()
                Try
                    action()
                Catch ex As Exception
                    failure = ExceptionDispatchInfo.Capture(ex)
                End Try
                For Each dialog As Form In PVT_ANSWERED
                    dialog.Dispose()
                Next
                PVT_ANSWERED.Clear()
            End Sub))
        PVT_ANSWERS.Clear()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>The next dialog is answered with this button.</summary>
    Public Sub Answer(ByVal result As DialogResult)
        PVT_ANSWERS.Enqueue(Sub(dialog) Click(dialog, result))
    End Sub

    ''' <summary>The next dialog is handed to this action, which must close it.</summary>
    Public Sub Answer(ByVal handler As Action(Of Form))
        PVT_ANSWERS.Enqueue(handler)
    End Sub

    ''' <summary>Lets the message loop run for a while (painting, timers).</summary>
    Public Sub Pump(Optional ByVal milliseconds As Integer = 200)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Lets the message loop run until the condition holds (at most 5 seconds); returns it.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim until As Date = Now.AddSeconds(5)
        Do Until condition() OrElse Now > until
            Pump(50)
        Loop
        Return condition()
    End Function

    Private Sub StartHost()
        Dim ready As New ManualResetEvent(False)
        Dim uiThread As New Thread(
            Sub()
                PVT_HOST = New Form With {.ShowInTaskbar = False, .Opacity = 0}
                Dim watch As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler watch.Tick, AddressOf AnswerOpenDialog
                watch.Start()
                AddHandler PVT_HOST.Shown, Sub() ready.Set()
                Application.Run(PVT_HOST)
            End Sub)
        uiThread.IsBackground = True
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.Start()
        ready.WaitOne()
    End Sub

    Private Sub AnswerOpenDialog(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible Then
                Dialogs.Add(f.Text & ": " & DialogText(f))
                PVT_ANSWERED.Add(f)
                If PVT_ANSWERS.Count > 0 Then
                    PVT_ANSWERS.Dequeue()(f)
                Else
                    ' An unexpected dialog is cancelled so the test goes on and can see it.
                    Click(f, DialogResult.Cancel)
                End If
                Exit For
            End If
        Next
    End Sub

    Private Sub Click(ByVal dialog As Form, ByVal result As DialogResult)
        For Each b As Button In Buttons(dialog)
            If b.DialogResult = result Then
                b.PerformClick()
                Exit Sub
            End If
        Next
        dialog.DialogResult = result
    End Sub

    Public Function Buttons(ByVal parent As Control) As List(Of Button)
        Dim found As New List(Of Button)
        For Each c As Control In parent.Controls
            If TypeOf c Is Button Then found.Add(CType(c, Button))
            found.AddRange(Buttons(c))
        Next
        Return found
    End Function

    ' Mono's message box draws its text itself; it is kept in a private field.
    Private Function DialogText(ByVal dialog As Form) As String
        Dim field = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If field Is Nothing Then Return ""
        Return CStr(field.GetValue(dialog))
    End Function

End Module
