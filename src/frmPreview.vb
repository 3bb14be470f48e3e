' Hosts a report viewer and keeps it and the lower button panel laid out to fit the form. FormLoad
' lays out the controls, then passes the viewer to goCoRepObj's settings call. The resize handler
' reruns the same layout.
Option Strict Off
Option Explicit On
Friend Class frmPreview
	Inherits System.Windows.Forms.Form
	
	'-----------------------------------------------------------------------------------------------
	'   ＣＲビューフォーム
	'-----------------------------------------------------------------------------------------------
	
	Private PVT_DATA As basType.tEditData
	Const MODULE_NAME As String = "frmPreview"
	
	Private IsInitializing As Boolean
	
	Public Sub gSetEditData(ByRef ptData As basType.tEditData)
		PVT_DATA = ptData
	End Sub
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub
	
	Public Sub FormActivate()
		CrView1.ShowToolBars = 7
		Call Me.BringToFront()
	End Sub
	
    Public Sub FormLoad()

        Call SubResize()
        goCoRepObj.Wrap_CoSetSettings(CrView1)
    End Sub
	
	Private Sub frmPreview_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		Call SubResize()
	End Sub
	
    Private Sub SubResize()

        CrView1.Width = (Me.Width - Windows.Forms.SystemInformation.VerticalScrollBarWidth) - 1

        ' Reserves 80 units, scaled by the vertical DPI factor, below the viewer; for example, a
        ' factor of 1.5 leaves 120.
        CrView1.Height = CInt(Me.Height - 80 * DPIUtil.GBL_DPIFactorY)

        pnlUnder.Left = Me.Width - pnlUnder.Width - 5

        ' Places the panel right under the viewer, inside the reserved strip.
        pnlUnder.Top = CrView1.Top + CrView1.Height

    End Sub
End Class
