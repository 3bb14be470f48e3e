Option Strict Off
Option Explicit On

''' <summary>
''' ユーザーデータファイルの保存場所
''' </summary>
Public Class clsDataPath

    ''' <summary>
    ''' ユーザーのアプリケーションデータフォルダ(Application.UserAppDataPathは無ければ作成する)
    ''' </summary>
    Public Shared ReadOnly Property UserAppDataPath() As String
        Get
            ' Each read goes to Application.UserAppDataPath again, and this class holds no state
            ' of its own.
            Return Application.UserAppDataPath
        End Get
    End Property

End Class
