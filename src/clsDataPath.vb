Option Strict Off
Option Explicit On

''' <summary>
''' ユーザーデータファイルの保存場所
''' </summary>
Public Class clsDataPath

    ''' <summary>
    ''' ユーザーのアプリケーションデータフォルダ(読み出し時に無ければ作成される)
    ''' </summary>
    Public Shared ReadOnly Property UserAppDataPath() As String
        Get
            Return Application.UserAppDataPath
        End Get
    End Property

End Class
