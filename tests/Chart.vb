Imports System.IO
Imports System.Text

''' <summary>Chart files for the tests, in the 8-row layout that frmEdit saves.</summary>
Friend Module Chart

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "chart-tests")

    ''' <summary>A chart: option names 手術..., group A weight 0.4 with benefit 10 and harm 2 for option 1.</summary>
    Public Function SampleLines() As String()
        Return {
            "2026/12/01",
            """所見です""",
            """手術"",""薬物療法"",""経過観察"",""放射線""",
            """生存"",0.4,10,2,""コメントA1"",5,0,"""",0,3,"""",1,1,""""",
            """QOL"",0.3,4,0,"""",0,0,"""",0,0,"""",0,0,""""",
            """費用"",0.1,0,0,"""",0,0,"""",0,0,"""",0,0,""""",
            """合併症"",0.1,0,6,"""",0,0,"""",0,0,"""",0,0,""""",
            """通院"",0.1,0,0,"""",0,0,"""",20,0,"""",0,0,"""""}
    End Function

    ''' <summary>Writes the lines as Shift-JIS, one per line, and returns the file's path.</summary>
    Public Function Write(ByVal name As String, ByVal lines As String()) As String
        Directory.CreateDirectory(Folder)
        Dim file As String = Path.Combine(Folder, name)
        IO.File.WriteAllText(file, String.Join(vbNewLine, lines) & vbNewLine, Encoding.GetEncoding("Shift_JIS"))
        Return file
    End Function

End Module
