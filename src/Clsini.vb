Imports System.Text

''' <summary>
''' Reads and writes ini files ([section] and key=value lines) in managed code, in place of
''' GetPrivateProfileString / WritePrivateProfileString; names match without regard to case.
''' </summary>
Public Class Clsini
    ''' <summary>
    ''' Scans line by line, with each [header] switching InSection on or off. The first matching key
    ''' in the section returns everything after its first "=", trimmed, so "a = b=c" gives "b=c". A
    ''' missing file or key gives DefValue.
    ''' </summary>
    Public Function Getini(ByVal Section As String, ByVal Key As String, ByVal DefValue As String, ByVal File As String) As String
        If Not IO.File.Exists(File) Then Return DefValue
        Dim InSection As Boolean = False
        For Each Line As String In IO.File.ReadAllLines(File, Encoding.Default)
            Dim TempLine As String = Trim(Line)
            If TempLine.StartsWith("[") Then
                InSection = String.Equals(TempLine, "[" & Section & "]", StringComparison.OrdinalIgnoreCase)
            ElseIf InSection And InStr(TempLine, "=") > 0 Then
                If String.Equals(Trim(Left(TempLine, InStr(TempLine, "=") - 1)), Key, StringComparison.OrdinalIgnoreCase) Then
                    Return Trim(Mid(TempLine, InStr(TempLine, "=") + 1))
                End If
            End If
        Next
        Return DefValue
    End Function
    Public Sub Writeini(ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal File As String)
        Dim Lines As New List(Of String)
        If IO.File.Exists(File) Then Lines.AddRange(IO.File.ReadAllLines(File, Encoding.Default))
        Dim SectionAt As Integer = -1
        Dim InsertAt As Integer = -1
        For i As Integer = 0 To Lines.Count - 1
            Dim TempLine As String = Trim(Lines(i))
            If TempLine.StartsWith("[") Then
                ' The section ends at the next header, so the scan stops there.
                If SectionAt >= 0 Then Exit For
                If String.Equals(TempLine, "[" & Section & "]", StringComparison.OrdinalIgnoreCase) Then
                    SectionAt = i
                    InsertAt = i + 1
                End If
            ElseIf SectionAt >= 0 Then
                If InStr(TempLine, "=") > 0 AndAlso String.Equals(Trim(Left(TempLine, InStr(TempLine, "=") - 1)), Key, StringComparison.OrdinalIgnoreCase) Then
                    ' An existing key is rewritten whole as Key=Value, losing its spacing, and the
                    ' file is saved at once.
                    Lines(i) = Key & "=" & Value
                    IO.File.WriteAllLines(File, Lines, Encoding.Default)
                    Exit Sub
                End If
                ' The new key goes after the section's last non-empty line.
                If TempLine <> "" Then InsertAt = i + 1
            End If
        Next
        If SectionAt < 0 Then
            Lines.Add("[" & Section & "]")
            InsertAt = Lines.Count
        End If
        ' For example, with lines "[A]", "x=1", "", "[B]" and a new key y in A, InsertAt ends at
        ' 2, so y=… goes after x=1 and before the blank line. A missing section is appended at the
        ' end, with the key after it.
        Lines.Insert(InsertAt, Key & "=" & Value)
        IO.File.WriteAllLines(File, Lines, Encoding.Default)
    End Sub
End Class
