''' <summary>
''' String helpers of the key code: a binary string holds one character per byte (0-255),
''' a hex string two upper-case hex digits per byte.
''' </summary>
Module StrFuncs

    Function HexStrToBinStr(ByVal HexStr As String) As String
        Dim i As Integer
        Dim Result As New System.Text.StringBuilder
        For i = 1 To Len(HexStr) - 1 Step 2
            Result.Append(ChrW(CInt("&H" & Mid(HexStr, i, 2))))
        Next
        Return Result.ToString
    End Function

    Function BinStrToHexStr(ByVal BinStr As String) As String
        Dim i As Integer
        Dim Result As New System.Text.StringBuilder
        For i = 1 To Len(BinStr)
            Result.Append(Right("0" & Hex(AscW(Mid(BinStr, i, 1)) And 255), 2))
        Next
        Return Result.ToString
    End Function

    Function RemoveDashes(ByVal Str As String) As String
        Return Replace(Str, "-", "")
    End Function

    ''' <summary>Base32 (A-Z, 2-7) text to a binary string; characters outside the alphabet are skipped.</summary>
    Function Base32Dec(ByVal Str As String) As String
        Const Alphabet As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ234567"
        Dim Bits As Integer = 0, Buffer As Integer = 0, i As Integer, v As Integer
        Dim Result As New System.Text.StringBuilder
        For i = 1 To Len(Str)
            v = InStr(Alphabet, UCase(Mid(Str, i, 1))) - 1
            If v >= 0 Then
                Buffer = ((Buffer << 5) Or v) And &HFFF
                Bits += 5
                If Bits >= 8 Then
                    Bits -= 8
                    Result.Append(ChrW((Buffer >> Bits) And 255))
                End If
            End If
        Next
        Return Result.ToString
    End Function

End Module

Module Md5_crypt

    ''' <summary>MD5 of the string's characters taken as bytes (0-255), as an upper-case hex string.</summary>
    Function DigestStrToHexStr(ByVal Str As String) As String
        Dim Bytes(Len(Str) - 1) As Byte
        Dim i As Integer
        For i = 1 To Len(Str)
            Bytes(i - 1) = CByte(AscW(Mid(Str, i, 1)) And 255)
        Next
        Using Md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            Return BitConverter.ToString(Md5.ComputeHash(Bytes)).Replace("-", "")
        End Using
    End Function

End Module
