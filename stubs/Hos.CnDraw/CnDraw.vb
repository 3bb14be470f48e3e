' Stands in for the Hos.CnDraw report engine: the engine object, its jobs and printer choice.
' Written from its callers (clsCoRep.vb, frmConfig.vb, basCommon.vb, basPrint.vb) only.
Imports System.Collections.Generic
Imports System.IO
Imports System.Windows.Forms
Imports Hos.CnDraw.Constants
Imports Hos.CnDraw.ExceptionInfo

Namespace Hos.CnDraw

    ''' <summary>
    ''' Empty: the program imports this class's (shared) members in basCommon.vb but uses none of them.
    ''' </summary>
    Public Class clsBaseDraw
    End Class

    ''' <summary>An output job: collects the issued pages until CnDraw.EndJob.</summary>
    Public MustInherit Class CnJob
        Friend ReadOnly Pages As New List(Of CnPage)
        Friend DocumentName As String = ""
        Private mOpenPage As CnPage

        ''' <summary>The page being filled, started with the given size when none is.</summary>
        Friend Function OpenPage(ByVal width As Integer, ByVal height As Integer) As CnPage
            If mOpenPage Is Nothing Then
                mOpenPage = New CnPage()
                mOpenPage.Width = width
                mOpenPage.Height = height
            End If
            Return mOpenPage
        End Function

        Friend Sub ClosePage()
            If mOpenPage IsNot Nothing Then Pages.Add(mOpenPage)
            mOpenPage = Nothing
        End Sub
    End Class

    ''' <summary>A job printed on the active printer when it ends.</summary>
    Public Class CnPrintOutJob
        Inherits CnJob

        ''' <summary>Copy of the active printer and its settings when the job started.</summary>
        Friend Printer As CnPrinter
    End Class

    ''' <summary>
    ''' A job written to a file when it ends. Only conPrnFile (the stand-in's document file, read by
    ''' CnView) is supported; the other kinds are refused by StartJob.
    ''' </summary>
    Public Class CnFileOutJob
        Inherits CnJob

        Public Sub New(ByVal fileType As ConFileType, ByVal fileName As String)
            Me.FileType = fileType
            Me.FileName = fileName
        End Sub

        Friend ReadOnly Property FileType() As ConFileType
        Friend Property FileName() As String
    End Class

    ''' <summary>The report engine: printers, one job at a time, and the forms opened for it.</summary>
    Public Class CnDraw

        Private mPrinters As CnPrinters
        Private mActivePrinter As CnPrinter
        Private mJob As CnJob
        Private ReadOnly mForms As New List(Of CnForm)

        Public Sub New()
            Initialize()
        End Sub

        ''' <summary>Reads the installed printers again and makes the system's default printer active.</summary>
        Public Sub Initialize()
            mPrinters = New CnPrinters()
            mActivePrinter = mPrinters.SystemDefault()
            If mActivePrinter Is Nothing Then
                ' No default printer: an entry with an empty name, which callers take as "none set".
                mActivePrinter = New CnPrinter("")
            End If
        End Sub

        ''' <summary>Kept for the caller; drawing is always managed (System.Drawing) here.</summary>
        Public Property ManagedMode() As Boolean

        ''' <summary>Folder for work files (kept only).</summary>
        Public Property WorkPath() As String = ""
        ''' <summary>Folder that relative form file names are taken from.</summary>
        Public Property FormPath() As String = ""
        ''' <summary>Folder that relative output file names are taken from.</summary>
        Public Property DocumentPath() As String = ""

        Public ReadOnly Property CnPrinters() As CnPrinters
            Get
                Return mPrinters
            End Get
        End Property

        ''' <summary>The printer jobs print on and dialogs start from.</summary>
        Public Property ActivePrinter() As CnPrinter
            Get
                Return mActivePrinter
            End Get
            Set(ByVal value As CnPrinter)
                If value Is Nothing Then Throw New CnException("プリンタが指定されていません")
                mActivePrinter = value
            End Set
        End Property

        Friend ReadOnly Property CurrentJob() As CnJob
            Get
                Return mJob
            End Get
        End Property

        ''' <summary>Starts a job; CnException when one is running or the output cannot be made.</summary>
        Public Sub StartJob(ByVal job As CnJob, Optional ByVal documentName As String = "")
            If job Is Nothing Then Throw New CnException("ジョブが指定されていません")
            If TypeOf job Is CnFileOutJob Then
                Dim fj As CnFileOutJob = DirectCast(job, CnFileOutJob)
                If fj.FileType <> ConFileType.conPrnFile Then
                    Throw New CnException("この出力ファイル形式は使えません: " & fj.FileType.ToString())
                End If
                If String.IsNullOrEmpty(fj.FileName) Then Throw New CnException("出力ファイル名がありません")
                fj.FileName = Resolve(fj.FileName, DocumentPath)
            ElseIf TypeOf job Is CnPrintOutJob Then
                If mActivePrinter Is Nothing OrElse mActivePrinter.PrinterName = "" Then
                    Throw New CnException("プリンタがありません")
                End If
                Dim p As New CnPrinter(mActivePrinter.PrinterName)
                p.CopySettingsFrom(mActivePrinter)
                DirectCast(job, CnPrintOutJob).Printer = p
            End If
            job.Pages.Clear()
            job.DocumentName = If(documentName, "")
            ' A job that a failed start left open is replaced.
            mJob = job
        End Sub

        ''' <summary>Opens a form file; CnException when it is missing or unreadable.</summary>
        Public Function OpenForm(ByVal fileName As String) As CnForm
            If String.IsNullOrEmpty(fileName) Then Throw New CnException("フォームファイル名がありません")
            Dim path As String = Resolve(fileName, FormPath)
            If Not File.Exists(path) AndAlso IO.Path.DirectorySeparatorChar <> "\"c AndAlso path.Contains("\") Then
                ' A Windows-style name on another system: try it with the system's separator.
                path = path.Replace("\"c, IO.Path.DirectorySeparatorChar)
            End If
            Dim form As New CnForm(Me, path)
            mForms.Add(form)
            Return form
        End Function

        Public Sub CloseForm(ByVal form As CnForm)
            If form Is Nothing Then Return
            form.IsClosed = True
            mForms.Remove(form)
        End Sub

        ''' <summary>Ends the job: writes its document file or prints its pages.</summary>
        Public Sub EndJob()
            If mJob Is Nothing Then Throw New CnException("印刷ジョブが開始されていません")
            Dim job As CnJob = mJob
            mJob = Nothing
            job.ClosePage()
            Try
                If TypeOf job Is CnFileOutJob Then
                    CnDocument.Write(DirectCast(job, CnFileOutJob).FileName, job.Pages)
                ElseIf TypeOf job Is CnPrintOutJob Then
                    If job.Pages.Count > 0 Then
                        PagePrinter.Print(job.Pages, DirectCast(job, CnPrintOutJob).Printer, job.DocumentName)
                    End If
                End If
            Catch ex As CnException
                Throw
            Catch ex As Exception
                Throw New CnException("出力できませんでした: " & ex.Message, ex)
            End Try
        End Sub

        ''' <summary>Drops the job and its pages.</summary>
        Public Sub AbortJob()
            mJob = Nothing
        End Sub

        ''' <summary>
        ''' Lets the user choose a printer (starting from printerName, or the active one); the choice
        ''' becomes the active printer and its name is returned in printerName.
        ''' </summary>
        Public Function ShowPrinterSetup(ByRef printerName As String) As ConDialogResult
            Using dlg As New PrintDialog()
                dlg.UseEXDialog = True
                Dim start As String = If(String.IsNullOrEmpty(printerName), mActivePrinter.PrinterName, printerName)
                If Not String.IsNullOrEmpty(start) Then dlg.PrinterSettings.PrinterName = start
                If mActivePrinter IsNot Nothing Then
                    dlg.PrinterSettings.Copies = CShort(Math.Max(1, Math.Min(Short.MaxValue, mActivePrinter.Copies)))
                    dlg.PrinterSettings.Collate = mActivePrinter.Collate
                    dlg.PrinterSettings.DefaultPageSettings.Landscape = (mActivePrinter.Orientation = ConOrientation.conHorizontal)
                End If
                If dlg.ShowDialog() <> DialogResult.OK Then Return ConDialogResult.ConDialogCancel

                Dim chosen As String = dlg.PrinterSettings.PrinterName
                Dim p As CnPrinter = mPrinters.Find(chosen)
                If p Is Nothing Then
                    ' Installed since the list was read.
                    mPrinters = New CnPrinters()
                    p = mPrinters.Find(chosen)
                End If
                If p Is Nothing Then Return ConDialogResult.ConDialogCancel
                p.Copies = dlg.PrinterSettings.Copies
                p.Collate = dlg.PrinterSettings.Collate
                p.Orientation = If(dlg.PrinterSettings.DefaultPageSettings.Landscape, ConOrientation.conHorizontal, ConOrientation.conVertical)
                mActivePrinter = p
                printerName = p.PrinterName
                Return ConDialogResult.ConDialogOK
            End Using
        End Function

        Private Shared Function Resolve(ByVal fileName As String, ByVal folder As String) As String
            If String.IsNullOrEmpty(folder) OrElse Path.IsPathRooted(fileName) Then Return fileName
            Return Path.Combine(folder, fileName)
        End Function
    End Class

End Namespace
