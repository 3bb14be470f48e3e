''' <summary>
''' Holds the value structures for one edited record. tEditData combines two strings, a header of
''' five tEditDataShikkanH names with weights, a header of four tEditDataTaishoH names, five
''' tEditDataShikkan entries and a data path; tRowData pairs a row number with a string array. Apart
''' from tRowData, each structure has Initialize, Clone and Diff. Initialize must run first, because
''' a new structure's arrays are Nothing. Assigning a structure copies its array references, not the
''' arrays, so Clone calls Initialize to get new arrays and then copies each element. Diff compares
''' every field and returns True on any mismatch.
''' </summary>
Public Module basType
    ''' <summary>
    ''' filelist内の1行のデータ構造
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure tRowData
        Dim iRowNum As Long
        ''' <summary>
        ''' Has no Initialize, so cReadRow stays Nothing until something assigns it.
        ''' </summary>
        Dim cReadRow() As String

    End Structure

    ''' <summary>
    ''' データの構造体
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure tEditData
        Dim cHiduke As String
        Dim cShoken As String
        Dim tShikkanH As tEditDataShikkanH
        Dim tTaishoH As tEditDataTaishoH
        Dim tShikkan() As tEditDataShikkan
        Dim cDataPath As String

        ''' <summary>
        ''' 変数初期処理
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Initialize()

            'データ初期化
            cHiduke = ""
            cShoken = ""
            Me.tTaishoH.Initialize()
            Me.tShikkanH.Initialize()
            ' ReDim with upper bound 4 gives five entries, indexes 0 to 4, and each one is
            ' initialised. The index loops in Clone and Diff depend on this.
            ReDim Me.tShikkan(4)
            For i As Integer = 0 To UBound(Me.tShikkan)
                Me.tShikkan(i).Initialize()
            Next i
            cDataPath = ""

        End Sub


        ''' <summary>
        ''' クローン取得関数
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Clone() As tEditData

            Dim rt As New tEditData

            'データ初期化
            rt.Initialize()

            '日付
            rt.cHiduke = Me.cHiduke
            '所見
            rt.cShoken = Me.cShoken

            '選択肢複製
            rt.tShikkanH = Me.tShikkanH.Clone()
            rt.tTaishoH = Me.tTaishoH.Clone()

            '疾患ごとのクローン
            For i As Long = 0 To UBound(Me.tShikkan)

                rt.tShikkan(i) = Me.tShikkan(i).Clone

            Next i

            'データパス
            rt.cDataPath = Me.cDataPath

            Return rt

        End Function


        ''' <summary>
        ''' 内容に差があればTrue
        ''' </summary>
        ''' <param name="ptData"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Diff(ByRef ptData As tEditData) As Boolean

            ' Nothing short-circuits: every field is still compared after a mismatch is found, and
            ' only the final True or False is returned. ptData is passed ByRef but only read.
            Diff = False

            '日付
            If (ptData.cHiduke <> Me.cHiduke) Then
                Diff = True
            End If
            '所見
            If (ptData.cShoken <> Me.cShoken) Then
                Diff = True
            End If

            '選択肢チェック
            If (ptData.tShikkanH.Diff(Me.tShikkanH)) Then
                Diff = True
            End If
            If (ptData.tTaishoH.Diff(Me.tTaishoH)) Then
                Diff = True
            End If

            ' The loop bound comes from Me, so ptData.tShikkan needs at least as many entries.
            ' Both are normally sized by Initialize to five.
            For i As Long = 0 To UBound(Me.tShikkan)

                '疾患ごとのdiff
                If (ptData.tShikkan(i).Diff(Me.tShikkan(i))) Then
                    Diff = True
                End If

            Next i

            'データパス
            If (ptData.cDataPath <> Me.cDataPath) Then
                Diff = True
            End If

        End Function

    End Structure

    ''' <summary>
    ''' データの構造体_対象
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure tEditDataTaishoH
        Dim cName() As String

        ''' <summary>
        ''' 変数初期処理
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Initialize()

            ' Upper bound 3 gives four names, all empty.
            ReDim cName(3)
            For i As Integer = 0 To UBound(cName)
                cName(i) = ""
            Next i

        End Sub

        ''' <summary>
        ''' クローン取得関数
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Clone() As tEditDataTaishoH

            Dim rt As New tEditDataTaishoH

            'データ初期化
            rt.Initialize()

            ' Copies into the four slots that Initialize just created, one element at a time, so
            ' the two arrays do not share storage.
            For i As Long = 0 To UBound(Me.cName)
                rt.cName(i) = Me.cName(i)
            Next i

            Return rt

        End Function

        ''' <summary>
        ''' 内容に差があればTrue
        ''' </summary>
        ''' <param name="ptData"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Diff(ByRef ptData As tEditDataTaishoH) As Boolean

            Diff = False

            ' Loops over Me's bound, so ptData.cName must be at least as long; mismatching strings
            ' at any index make the result True.
            For i As Long = 0 To UBound(Me.cName)
                If (ptData.cName(i) <> Me.cName(i)) Then
                    Diff = True
                End If
            Next i

        End Function

    End Structure

    ''' <summary>
    ''' データの構造体_疾患
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure tEditDataShikkanH
        Dim cName() As String
        Dim dPerc() As Double

        ''' <summary>
        ''' 変数初期処理
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Initialize()

            ' Creates five names and five weights. Each weight starts at 0.2, so the defaults sum
            ' to 1.0 (5 × 0.2).
            ReDim cName(4)
            ReDim dPerc(4)
            For i As Integer = 0 To UBound(cName)
                cName(i) = ""
                dPerc(i) = 0.2
            Next i

        End Sub

        ''' <summary>
        ''' クローン取得関数
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Clone() As tEditDataShikkanH

            Dim rt As New tEditDataShikkanH

            'データ初期化
            rt.Initialize()

            For i As Long = 0 To UBound(Me.cName)
                rt.cName(i) = Me.cName(i)
            Next i
            For i As Long = 0 To UBound(Me.dPerc)
                rt.dPerc(i) = Me.dPerc(i)
            Next i

            Return rt

        End Function


        ''' <summary>
        ''' 内容に差があればTrue
        ''' </summary>
        ''' <param name="ptData"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Diff(ByRef ptData As tEditDataShikkanH) As Boolean

            Diff = False

            For i As Long = 0 To UBound(Me.cName)
                If (ptData.cName(i) <> Me.cName(i)) Then
                    Diff = True
                End If
            Next i

            For i As Long = 0 To UBound(Me.dPerc)
                ' Weights are compared as exact Doubles. For example, 0.3 held in one structure
                ' against 0.1 + 0.2 computed in the other counts as a difference.
                If (ptData.dPerc(i) <> Me.dPerc(i)) Then
                    Diff = True
                End If
            Next i

        End Function


    End Structure

    ''' <summary>
    ''' データの構造体_疾患ごとの値
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure tEditDataShikkan
        Dim iRieki() As Integer
        Dim iRiekiF() As Integer
        Dim cComment() As String

        ''' <summary>
        ''' 変数初期処理
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Initialize()

            ' Three parallel arrays of four entries each, indexes 0 to 3. One loop with the iRieki
            ' bound fills all three, so they must keep the same length.
            ReDim iRieki(3)
            ReDim iRiekiF(3)
            ReDim cComment(3)
            For i As Integer = 0 To UBound(iRieki)
                iRieki(i) = 0
                iRiekiF(i) = 0
                cComment(i) = ""
            Next i

        End Sub

        ''' <summary>
        ''' クローン取得関数
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Clone() As tEditDataShikkan

            Dim rt As New tEditDataShikkan

            'データ初期化
            rt.Initialize()

            ' Each array is copied in its own loop with its own bound. The destination arrays keep
            ' the four-entry size set by Initialize.
            For i As Long = 0 To UBound(Me.iRieki)
                rt.iRieki(i) = Me.iRieki(i)
            Next i
            For i As Long = 0 To UBound(Me.iRiekiF)
                rt.iRiekiF(i) = Me.iRiekiF(i)
            Next i
            For i As Long = 0 To UBound(Me.cComment)
                rt.cComment(i) = Me.cComment(i)
            Next i

            Return rt

        End Function

        ''' <summary>
        ''' 内容に差があればTrue
        ''' </summary>
        ''' <param name="ptData"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Diff(ByRef ptData As tEditDataShikkan) As Boolean

            Diff = False

            ' A mismatch at any index in any of the three arrays makes the result True. All three
            ' loops still run to the end.
            For i As Long = 0 To UBound(Me.iRieki)
                If (ptData.iRieki(i) <> Me.iRieki(i)) Then
                    Diff = True
                End If
            Next i
            For i As Long = 0 To UBound(Me.iRiekiF)
                If (ptData.iRiekiF(i) <> Me.iRiekiF(i)) Then
                    Diff = True
                End If
            Next i
            For i As Long = 0 To UBound(Me.cComment)
                If (ptData.cComment(i) <> Me.cComment(i)) Then
                    Diff = True
                End If
            Next i

        End Function

    End Structure


End Module
