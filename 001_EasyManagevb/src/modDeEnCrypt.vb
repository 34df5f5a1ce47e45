Module modDeEnCrypt

    Dim X() As Byte = {Asc("P"), Asc("L"), Asc("A"), Asc("C"), Asc("E"), Asc("H"), Asc("O"), Asc("L"), Asc("D"), Asc("R")}

    Function DeCrypt(ByVal sss As String) As String
        'return the DECRYPTED string

        Dim ccc As New System.Text.StringBuilder
        Dim XXX As String
        Dim iii As Int16

        If sss.Length <= 0 Then Return "" 'problem

        ' make a substring of the original, SKIPPING 1st char (the KEY)
        XXX = sss.Substring(1)
        If XXX.Length Mod 2 = 1 Then Return ""

        For iii = 0 To XXX.Length / 2 - 1
            'turn each HEX pair into ASCII and get keyed element for XOR

            Try
                ccc.Append(Chr(Convert.ToInt16(XXX.Substring(iii * 2, 2), 16) Xor X(iii Mod 10)))
            Catch Ex As Exception
                'Convert to HEX not valid
                Return ""
            End Try
        Next

        Return ccc.ToString

    End Function

    Public Function EnCrypt(ByRef sss As String) As String
        'return the ENCRYPTED string

        Dim iii As Int16
        Dim aaa() As Char = sss.ToCharArray
        Dim Rrr As String
        Dim ccc As New System.Text.StringBuilder

        Rrr = Hex(Now.Ticks And &HF)
        ccc.Append(Rrr)

        For iii = 0 To sss.Length - 1
            'XOR and then return the value of each character incorporating the KEY value
            ccc.Append(Hex(Asc(aaa(iii)) Xor X(iii Mod 10)).PadLeft(2, "0"))
        Next

        Return ccc.ToString
    End Function

End Module
