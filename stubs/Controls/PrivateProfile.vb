' Stand-in for the Windows kernel32 INI functions GetPrivateProfileString and WritePrivateProfileString.
Imports System.IO
Imports System.Text

Public Module PrivateProfile

    Private Function Read_Lines(ByVal lpFileName As String) As List(Of String)
        lpFileName = lpFileName.Replace("\"c, Path.DirectorySeparatorChar)
        If Not File.Exists(lpFileName) Then Return New List(Of String)
        Return New List(Of String)(File.ReadAllLines(lpFileName, Encoding.UTF8))
    End Function

    ''' <summary>Finds the line of key in [section]; the section's last line when the key is missing; -1 without the section.</summary>
    Private Function Find_Key(ByVal lines As List(Of String), ByVal section As String, ByVal key As String, ByRef blnFound As Boolean) As Integer
        Dim intAt As Integer = -1
        Dim blnIn As Boolean = False
        blnFound = False
        For i As Integer = 0 To lines.Count - 1
            Dim strLine As String = lines(i).Trim()
            If strLine.StartsWith("[") Then
                blnIn = String.Equals(strLine.Trim("["c, "]"c), section, StringComparison.OrdinalIgnoreCase)
                If blnIn Then intAt = i
            ElseIf blnIn AndAlso strLine.Length > 0 Then
                intAt = i
                Dim intEq As Integer = strLine.IndexOf("="c)
                If intEq > 0 AndAlso String.Equals(strLine.Substring(0, intEq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    blnFound = True
                    Return i
                End If
            End If
        Next
        Return intAt
    End Function

    Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim lines As List(Of String) = Read_Lines(lpFileName)
        Dim blnFound As Boolean
        Dim intAt As Integer = Find_Key(lines, lpAppName, lpKeyName, blnFound)
        ' In this stub, a null lpDefault makes the length check below throw. The Windows function
        ' treats it as an empty string and lists names when the key or section is null, but here
        ' that case only returns the default.
        Dim strValue As String = lpDefault
        If blnFound Then strValue = lines(intAt).Substring(lines(intAt).IndexOf("="c) + 1).Trim()
        If strValue.Length > nSize - 1 Then strValue = strValue.Substring(0, nSize - 1)
        lpReturnedString.Length = 0
        lpReturnedString.Append(strValue)
        Return strValue.Length
    End Function

    Public Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim lines As List(Of String) = Read_Lines(lpFileName)
        Dim blnFound As Boolean
        Dim intAt As Integer = Find_Key(lines, lpAppName, lpKeyName, blnFound)
        ' In this stub, a null lpString still writes key=, while the Windows function deletes the
        ' key.
        Dim strLine As String = lpKeyName & "=" & lpString
        If blnFound Then
            lines(intAt) = strLine
        ElseIf intAt >= 0 Then
            lines.Insert(intAt + 1, strLine)
        Else
            lines.Add("[" & lpAppName & "]")
            lines.Add(strLine)
        End If
        File.WriteAllLines(lpFileName.Replace("\"c, Path.DirectorySeparatorChar), lines, Encoding.UTF8)
        Return 1
    End Function

End Module
