' Stand-in for the hardware dongle (encryption lock) that Form2.jcinit asks. There is no dongle
' here: every call that would reach one answers that none is found, and it holds no encryption.
' jcinit is called nowhere in this trial edition; this only lets it compile.
Public Module SoftKey

    ''' <summary>The error every dongle call returns: no dongle found.</summary>
    Private Const NoDongle As Integer = -1

    Public Function FindPort(ByVal start As Integer, ByRef outPath As String) As Integer
        outPath = ""
        Return NoDongle
    End Function

    Public Function YReadString(ByRef outString As String, ByVal address As Integer, ByVal length As Integer, ByVal hKey As String, ByVal lKey As String, ByVal path As String) As Integer
        outString = ""
        Return NoDongle
    End Function

    Public Function EncString(ByVal inString As String, ByRef outString As String, ByVal path As String) As Integer
        outString = ""
        Return NoDongle
    End Function

    Public Function StrEnc(ByVal inString As String, ByVal key As String) As String
        Throw New NotSupportedException("No encryption without the dongle.")
    End Function

    ''' <summary>A string of the given length in random letters and digits.</summary>
    Public Function RndString(ByVal length As Integer) As String
        Const chars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"
        Dim random As New Random()
        Dim result As New Text.StringBuilder()
        For i = 1 To length
            result.Append(chars(random.Next(chars.Length)))
        Next
        Return result.ToString()
    End Function

    ''' <summary>The length of the string in bytes of the system's code page, as lstrlenA counts it.</summary>
    Public Function lstrlenA(ByVal value As String) As Integer
        Return Text.Encoding.Default.GetByteCount(value)
    End Function

End Module
