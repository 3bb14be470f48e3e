' Declares the state of an edit form: a working tEditData record with a second copy for resetting,
' flags for event suppression, digit count and how the form was closed, plus designer-made labels
' and a button panel.
Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEdit
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Record that the form is currently editing.
	''' </summary>
	Private PVT_DATA As basType.tEditData
    Private PVT_DATA2 As basType.tEditData ''データリセット
	
    '★メモリ属性


    Private PVT_MEMORI_WIDTH As Long

	'Module
	
	'pictureprintイベント中にすると、イベントが通ってきて、一周回っちゃうときのため。
	Private PVT_COLUMN_EVENT_STOP As Boolean
	
	''桁数はInput時に決定
	Private PVT_SHIKKAN_KETA As Long
	
	''End,Cancelボタンの結果を返す
	Private PVT_ENDFLG As Integer
	''' <summary>
	''' The two values PVT_ENDFLG is compared against; they differ so the caller can tell cancel
	''' from quit.
	''' </summary>
	Const ci_END_Cancel As Integer = 0
	Const ci_END_Quit As Integer = 1
	
	''DPI変換用
	Dim PVTDPIResize As Boolean
    ''' <summary>
    ''' Container the designer uses for non-visual components.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared WithEvents so event handlers can bind to these labels with Handles clauses.
    ''' </summary>
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
End Class
