Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Makes product IDs and tells whether an unlock key belongs to one. A key is five groups of five
''' letters joined by hyphens, the form frmMain.validatekey accepts.
''' </summary>
Module KeyLock
    Private rnd As New Random()

    ''' <summary>
    ''' Five groups of five digits joined by hyphens, a new one on each call.
    ''' </summary>
    Public Function GenerateId() As String
        Dim groups(4) As String
        For i As Integer = 0 To 4
            groups(i) = rnd.Next(10000, 100000).ToString()
        Next
        Return String.Join("-", groups)
    End Function

    Public Function MatchCode(ByVal pid As String, ByVal key As String) As Boolean
        Return String.Equals(key, keyFor(pid), StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Letters run from A to Y only, so the no-key marker of Zs never matches.
    ''' </summary>
    Private Function keyFor(ByVal pid As String) As String
        Dim hash() As Byte = SHA256.Create().ComputeHash(Encoding.ASCII.GetBytes("BRVer1.0:" & pid))
        Dim key As New StringBuilder
        For i As Integer = 0 To 24
            If i > 0 And i Mod 5 = 0 Then key.Append("-")
            key.Append(Chr(65 + hash(i) Mod 25))
        Next
        Return key.ToString()
    End Function
End Module
