Imports System.IO
Imports System.Text

''' <summary>
''' Reads and writes INI files (UTF-8) the way the Windows profile calls do: sections and keys are
''' found whatever their case, a new key goes to the end of its section, a new section to the end
''' of the file.
''' </summary>
Module INIAccess

    Private Function ReadLines(ByVal file As String) As List(Of String)
        If Not System.IO.File.Exists(file) Then Return New List(Of String)
        Return New List(Of String)(System.IO.File.ReadAllLines(file, Encoding.UTF8))
    End Function

    ''' <summary>
    ''' Index of the line "[section]", or -1; last gets the index of the section's last line.
    ''' </summary>
    Private Function FindSection(ByVal lines As List(Of String), ByVal section As String, ByRef last As Integer) As Integer
        Dim first As Integer = -1
        For i As Integer = 0 To lines.Count - 1
            Dim line As String = lines(i).Trim()
            If line.StartsWith("[") Then
                If first > -1 Then Exit For
                If String.Equals(line.Trim("["c, "]"c), section, StringComparison.OrdinalIgnoreCase) Then first = i
            End If
            If first > -1 AndAlso line <> "" Then last = i
        Next
        Return first
    End Function

    Private Function FindKey(ByVal lines As List(Of String), ByVal first As Integer, ByVal last As Integer, ByVal key As String) As Integer
        For i As Integer = first + 1 To last
            Dim pos As Integer = lines(i).IndexOf("="c)
            If pos > 0 AndAlso String.Equals(lines(i).Substring(0, pos).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Public Function INIRead(ByVal file As String, ByVal section As String, ByVal key As String, Optional ByVal defaultValue As String = "") As String
        Dim lines As List(Of String) = ReadLines(file)
        Dim last As Integer
        Dim first As Integer = FindSection(lines, section, last)
        If first = -1 Then Return defaultValue
        Dim index As Integer = FindKey(lines, first, last, key)
        If index = -1 Then Return defaultValue
        Return lines(index).Substring(lines(index).IndexOf("="c) + 1).Trim()
    End Function

    Public Sub INIWrite(ByVal file As String, ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As List(Of String) = ReadLines(file)
        lines.RemoveAll(Function(line) line.Trim() = "")
        Dim last As Integer
        Dim first As Integer = FindSection(lines, section, last)
        If first = -1 Then
            lines.Add("[" & section & "]")
            lines.Add(key & "=" & value)
        Else
            Dim index As Integer = FindKey(lines, first, last, key)
            If index = -1 Then
                lines.Insert(last + 1, key & "=" & value)
            Else
                lines(index) = lines(index).Substring(0, lines(index).IndexOf("="c) + 1) & value
            End If
        End If
        System.IO.File.WriteAllLines(file, lines, New UTF8Encoding(False))
    End Sub

    ''' <summary>
    ''' Removes the whole section with all its keys.
    ''' </summary>
    Public Sub INIDelete(ByVal file As String, ByVal section As String)
        Dim lines As List(Of String) = ReadLines(file)
        Dim last As Integer
        Dim first As Integer = FindSection(lines, section, last)
        If first = -1 Then Exit Sub
        lines.RemoveRange(first, last - first + 1)
        lines.RemoveAll(Function(line) line.Trim() = "")
        System.IO.File.WriteAllLines(file, lines, New UTF8Encoding(False))
    End Sub
End Module
