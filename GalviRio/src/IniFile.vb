Imports System.IO
Imports System.Text

''' <summary>
''' Reads and writes a Windows-style settings file ([section] and key=value lines). Sections and
''' keys are matched without regard to case or surrounding blanks, so "StartupFullscreen " is the
''' same key both ways. A missing file, section or key gives the caller's default. Writes change
''' the copy in memory; Flush writes the whole file, keeping the sections and keys it did not touch.
''' </summary>
Public Class IniFile
    ''' <summary>
    ''' Flush writes here even when the file did not exist at construction, so the first Flush
    ''' creates it.
    ''' </summary>
    Private ReadOnly FileName As String
    ''' <summary>
    ''' A list keeps sections in file order, and Flush writes them back in that order with new ones
    ''' at the end. Each entry is a two-element {key, value} array.
    ''' </summary>
    Private ReadOnly Sections As New List(Of KeyValuePair(Of String, List(Of String())))

    Public Sub New(ByVal path As String)
        FileName = path
        If Not File.Exists(path) Then Return
        Dim current As List(Of String()) = Nothing
        ' Reading and Flush both use Encoding.Default, so values round-trip in the same encoding.
        For Each raw As String In File.ReadAllLines(path, Encoding.Default)
            Dim line As String = raw.Trim()
            ' A repeated header such as [Display] twice reuses the first section, so their keys
            ' merge into one list.
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                current = Section(line.Substring(1, line.Length - 2), True)
            ElseIf current IsNot Nothing AndAlso line.Contains("=") AndAlso Not line.StartsWith(";") Then
                ' The split is at the first "=", so "a=b=c" gives key "a" and value "b=c".
                ' Duplicate keys are both kept, but Find returns the first.
                Dim eq As Integer = line.IndexOf("="c)
                current.Add({line.Substring(0, eq).Trim(), line.Substring(eq + 1).Trim()})
            End If
        Next
    End Sub

    ''' <summary>
    ''' Linear, case-insensitive search on the trimmed name. With create set, a missing section is
    ''' appended at the end.
    ''' </summary>
    Private Function Section(ByVal name As String, ByVal create As Boolean) As List(Of String())
        name = name.Trim()
        For Each s In Sections
            If String.Equals(s.Key, name, StringComparison.OrdinalIgnoreCase) Then Return s.Value
        Next
        If Not create Then Return Nothing
        Dim added As New List(Of String())
        Sections.Add(New KeyValuePair(Of String, List(Of String()))(name, added))
        Return added
    End Function

    Private Function Find(ByVal sectionName As String, ByVal key As String) As String()
        Dim s = Section(sectionName, False)
        If s Is Nothing Then Return Nothing
        ' Returns Nothing when no key matches, which callers turn into the default.
        Return s.FirstOrDefault(Function(kv) String.Equals(kv(0), key.Trim(), StringComparison.OrdinalIgnoreCase))
    End Function

    Public Function GetString(ByVal sectionName As String, ByVal key As String, ByVal defaultValue As String) As String
        Dim kv = Find(sectionName, key)
        Return If(kv Is Nothing, defaultValue, kv(1))
    End Function

    Public Function GetInteger(ByVal sectionName As String, ByVal key As String, ByVal defaultValue As Integer) As Integer
        Dim value As Integer
        ' An empty, fractional or non-numeric value such as "12.5" falls back to the default.
        Return If(Integer.TryParse(GetString(sectionName, key, ""), value), value, defaultValue)
    End Function

    Public Function GetBoolean(ByVal sectionName As String, ByVal key As String, ByVal defaultValue As Boolean) As Boolean
        Dim value As Boolean
        ' Accepts "True" or "false" in any case, but "1" or "yes" give the default. WriteBoolean
        ' stores "True" or "False", which reads back.
        Return If(Boolean.TryParse(GetString(sectionName, key, ""), value), value, defaultValue)
    End Function

    Public Sub WriteString(ByVal sectionName As String, ByVal key As String, ByVal value As String)
        Dim kv = Find(sectionName, key)
        If kv Is Nothing Then
            ' A Nothing value is stored as "".
            Section(sectionName, True).Add({key.Trim(), If(value, "")})
        Else
            ' The array is shared with the section list, so this edit is what Flush writes.
            kv(1) = If(value, "")
        End If
    End Sub

    Public Sub WriteInteger(ByVal sectionName As String, ByVal key As String, ByVal value As Integer)
        WriteString(sectionName, key, value.ToString())
    End Sub

    Public Sub WriteBoolean(ByVal sectionName As String, ByVal key As String, ByVal value As Boolean)
        WriteString(sectionName, key, value.ToString())
    End Sub

    ''' <summary>
    ''' Rewrites the whole file with a blank line after each section, from memory only. Changes made
    ''' to the file by others since construction are lost.
    ''' </summary>
    Public Sub Flush()
        Dim text As New StringBuilder
        For Each s In Sections
            text.AppendLine("[" & s.Key & "]")
            For Each kv In s.Value
                text.AppendLine(kv(0) & "=" & kv(1))
            Next
            text.AppendLine()
        Next
        File.WriteAllText(FileName, text.ToString(), Encoding.Default)
    End Sub
End Class
