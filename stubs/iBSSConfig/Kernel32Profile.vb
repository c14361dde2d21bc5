' Stand-in for the Windows kernel32 profile functions (GetPrivateProfileString,
' WritePrivateProfileString, GetPrivateProfileSection) that the configuration program declared:
' there are no Windows DLLs here. It reads and writes the [section] key=value lines of the file
' for real; section and key names match without regard to case, as Windows matches them. The
' returned strings end with Chr(0) as the Windows functions leave them in the caller's buffer.
Option Strict Off
Option Explicit On
Friend Module Kernel32Profile

    Private Function ReadLines(ByVal lpFileName As String) As List(Of String)
        If System.IO.File.Exists(lpFileName) Then Return New List(Of String)(System.IO.File.ReadAllLines(lpFileName))
        Return New List(Of String)
    End Function

    Private Function IsSection(ByVal sLine As String) As Boolean
        sLine = Trim(sLine)
        Return sLine.StartsWith("[") AndAlso sLine.EndsWith("]")
    End Function

    ' Index of the [lpAppName] line, or -1.
    Private Function FindSection(ByVal oLines As List(Of String), ByVal lpAppName As String) As Integer
        For i As Integer = 0 To oLines.Count - 1
            If IsSection(oLines(i)) AndAlso String.Equals(Trim(Mid(Trim(oLines(i)), 2, Len(Trim(oLines(i))) - 2)), Trim(lpAppName), StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ' Index of the key's line in the section that starts at iSection, or -1.
    Private Function FindKey(ByVal oLines As List(Of String), ByVal iSection As Integer, ByVal lpKeyName As String) As Integer
        For i As Integer = iSection + 1 To oLines.Count - 1
            If IsSection(oLines(i)) Then Exit For
            Dim iEq As Integer = InStr(oLines(i), "=")
            If iEq > 0 AndAlso String.Equals(Trim(Left(oLines(i), iEq - 1)), Trim(lpKeyName), StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim oLines As List(Of String) = ReadLines(lpFileName)
        Dim sValue As String = lpDefault
        Dim iSection As Integer = FindSection(oLines, lpApplicationName)
        If iSection >= 0 Then
            Dim iKey As Integer = FindKey(oLines, iSection, lpKeyName)
            If iKey >= 0 Then sValue = Trim(Mid(oLines(iKey), InStr(oLines(iKey), "=") + 1))
        End If
        sValue = Left(sValue, nSize - 1)
        lpReturnedString = sValue & Chr(0)
        Return Len(sValue)
    End Function

    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        On Error GoTo ErrHandler
        Dim oLines As List(Of String) = ReadLines(lpFileName)
        Dim sLine As String = lpKeyName & "=" & lpString
        Dim iSection As Integer = FindSection(oLines, lpApplicationName)
        If iSection < 0 Then
            oLines.Add("[" & lpApplicationName & "]")
            oLines.Add(sLine)
        Else
            Dim iKey As Integer = FindKey(oLines, iSection, lpKeyName)
            If iKey >= 0 Then
                oLines(iKey) = sLine
            Else
                ' A new key goes after the section's last non-blank line.
                Dim iLast As Integer = iSection
                For i As Integer = iSection + 1 To oLines.Count - 1
                    If IsSection(oLines(i)) Then Exit For
                    If Trim(oLines(i)) <> "" Then iLast = i
                Next
                oLines.Insert(iLast + 1, sLine)
            End If
        End If
        System.IO.File.WriteAllText(lpFileName, String.Join(vbCrLf, oLines.ToArray()) & vbCrLf)
        Return 1
ErrHandler:
        Return 0
    End Function

    Public Function GetPrivateProfileSection(ByVal lpAppName As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim oLines As List(Of String) = ReadLines(lpFileName)
        Dim sResult As String = ""
        Dim iSection As Integer = FindSection(oLines, lpAppName)
        If iSection >= 0 Then
            For i As Integer = iSection + 1 To oLines.Count - 1
                If IsSection(oLines(i)) Then Exit For
                If Trim(oLines(i)) <> "" Then sResult = sResult & Trim(oLines(i)) & Chr(0)
            Next
        End If
        sResult = Left(sResult, nSize - 2)
        lpReturnedString = sResult & Chr(0)
        Return Len(sResult)
    End Function

End Module
