Module Utility

    ''' <summary>
    ''' Turns each character into one byte with Asc, the reverse of Chr, so a lead-in Chr(&amp;HFE)
    ''' goes out as the byte FE.
    ''' </summary>
    Function String2Bytes(ByVal Text As String) As Byte()
        Dim Bytes(Text.Length - 1) As Byte
        For Index As Integer = 0 To Text.Length - 1
            Bytes(Index) = CByte(Asc(Text(Index)))
        Next
        Return Bytes
    End Function
End Module
