' Stands in for the Hos.CnDraw report engine: the line format shared by its form files (.cfx) and
' its document files (.RSI). Each line is a tag followed by key=value pairs separated by spaces or
' tabs; in values, '%', '=', space, tab, CR and LF are written as %25 %3D %20 %09 %0D %0A. Empty
' lines and lines starting with '#' are ignored. Files are UTF-8.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text
Imports Hos.CnDraw.ExceptionInfo

Namespace Hos.CnDraw

    Friend NotInheritable Class CnRecord

        Public ReadOnly Tag As String
        Public ReadOnly LineNumber As Integer
        Private ReadOnly mValues As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly mOrder As New List(Of String)

        Public Sub New(ByVal tag As String, Optional ByVal lineNumber As Integer = 0)
            Me.Tag = tag
            Me.LineNumber = lineNumber
        End Sub

        ''' <summary>The record of one line, or Nothing for an empty or comment line.</summary>
        Public Shared Function Parse(ByVal line As String, ByVal lineNumber As Integer) As CnRecord
            Dim s As String = line.Trim()
            If s = "" OrElse s.StartsWith("#") Then Return Nothing
            Dim parts() As String = s.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            Dim rec As New CnRecord(parts(0).ToUpperInvariant(), lineNumber)
            For i As Integer = 1 To parts.Length - 1
                Dim eq As Integer = parts(i).IndexOf("="c)
                If eq <= 0 Then
                    ' A bare word (such as the version number after the file tag) is kept under its position.
                    rec.Add("#" & i, Unescape(parts(i)))
                Else
                    rec.Add(parts(i).Substring(0, eq), Unescape(parts(i).Substring(eq + 1)))
                End If
            Next
            Return rec
        End Function

        Public Sub Add(ByVal key As String, ByVal value As String)
            If Not mValues.ContainsKey(key) Then mOrder.Add(key)
            mValues(key) = If(value, "")
        End Sub

        Public Sub Add(ByVal key As String, ByVal value As Integer)
            Add(key, value.ToString(CultureInfo.InvariantCulture))
        End Sub

        Public Sub Add(ByVal key As String, ByVal value As Boolean)
            Add(key, If(value, "1", "0"))
        End Sub

        Public Function Str(ByVal key As String, Optional ByVal def As String = "") As String
            Dim v As String = Nothing
            If mValues.TryGetValue(key, v) Then Return v
            Return def
        End Function

        Public Function Int(ByVal key As String, Optional ByVal def As Integer = 0) As Integer
            Dim v As String = Nothing
            If Not mValues.TryGetValue(key, v) Then Return def
            Dim d As Double
            If Not Double.TryParse(v, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then
                Throw Bad("'" & key & "' は数値ではありません: " & v)
            End If
            Return CInt(Math.Round(d))
        End Function

        Public Function Bool(ByVal key As String, Optional ByVal def As Boolean = False) As Boolean
            Dim v As String = Nothing
            If Not mValues.TryGetValue(key, v) Then Return def
            Select Case v.ToLowerInvariant()
                Case "1", "true", "yes", "on" : Return True
                Case "0", "false", "no", "off", "" : Return False
            End Select
            Throw Bad("'" & key & "' は 0 か 1 です: " & v)
        End Function

        Public Function IntList(ByVal key As String) As Integer()
            Dim v As String = Str(key)
            Dim result As New List(Of Integer)
            For Each p As String In v.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
                Dim d As Double
                If Not Double.TryParse(p, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then
                    Throw Bad("'" & key & "' は数値の並びです: " & v)
                End If
                result.Add(CInt(Math.Round(d)))
            Next
            Return result.ToArray()
        End Function

        ''' <summary>An enum value written by its name, or by one of the short words given.</summary>
        Public Function EnumValue(Of T As Structure)(ByVal key As String, ByVal def As T, ParamArray ByVal words() As String) As T
            Dim v As String = Nothing
            If Not mValues.TryGetValue(key, v) Then Return def
            Dim names() As String = [Enum].GetNames(GetType(T))
            For i As Integer = 0 To words.Length - 1
                If String.Equals(words(i), v, StringComparison.OrdinalIgnoreCase) Then
                    Return DirectCast([Enum].Parse(GetType(T), names(i)), T)
                End If
            Next
            For Each n As String In names
                If String.Equals(n, v, StringComparison.OrdinalIgnoreCase) Then
                    Return DirectCast([Enum].Parse(GetType(T), n), T)
                End If
            Next
            Throw Bad("'" & key & "' の値が不明です: " & v)
        End Function

        Public Function Bad(ByVal message As String) As CnException
            Return New CnException(LineNumber & " 行目: " & message)
        End Function

        Public Overrides Function ToString() As String
            Dim sb As New StringBuilder(Tag)
            For Each k As String In mOrder
                sb.Append(" "c)
                If Not k.StartsWith("#") Then sb.Append(k).Append("="c)
                sb.Append(Escape(mValues(k)))
            Next
            Return sb.ToString()
        End Function

        Private Shared Function Escape(ByVal s As String) As String
            Dim sb As New StringBuilder()
            For Each c As Char In s
                Select Case c
                    Case "%"c : sb.Append("%25")
                    Case "="c : sb.Append("%3D")
                    Case " "c : sb.Append("%20")
                    Case ControlChars.Tab : sb.Append("%09")
                    Case ControlChars.Cr : sb.Append("%0D")
                    Case ControlChars.Lf : sb.Append("%0A")
                    Case Else : sb.Append(c)
                End Select
            Next
            Return sb.ToString()
        End Function

        Private Shared Function Unescape(ByVal s As String) As String
            If s.IndexOf("%"c) < 0 Then Return s
            Dim sb As New StringBuilder()
            Dim i As Integer = 0
            While i < s.Length
                Dim code As Integer
                If s(i) = "%"c AndAlso i + 2 < s.Length AndAlso
                   Integer.TryParse(s.Substring(i + 1, 2), NumberStyles.HexNumber, CultureInfo.InvariantCulture, code) Then
                    sb.Append(ChrW(code))
                    i += 3
                Else
                    sb.Append(s(i))
                    i += 1
                End If
            End While
            Return sb.ToString()
        End Function
    End Class

End Namespace
