''' <summary>
''' Builds and checks 32-character hex keys tied to a lowercased user and product name, carrying a
''' 16-bit feature code. A key is a four-character check taken from an MD5 of 14 bytes, followed by
''' those 14 bytes in hex. The 14 bytes are hash bytes 3 to 14 of the names' MD5, with the last two
''' bytes XORed with the feature code. Validation recomputes both the check and the name hash, and
''' extraction validates first and then XORs the feature code back out.
''' </summary>
Module KeyCode

    ' generate a KeyCode given a UserName, a ProjName, a FeatureCode
    Function GenKeyString(ByVal UserName As String, _
                            ByRef ProdName As String, ByRef F_Code As Integer) As String

        ' Parameters:

        'Username, ProdName:     are concatenated to make KeyString
        'FeatureCode:            is a positive 32bit integer

        ' returns 32 char encode string

        Dim HB As String = ""
        Dim LB As String = ""
        Dim KeyString As String = ""
        Dim EncodeString As String = ""
        Dim Hash As String = ""
        Dim HexStr1 As String = ""
        Dim HexCd1 As String = ""
        Dim HexCd2 As String = ""
        Dim Fbits As Integer = 0
        Dim lowB As Byte = 0
        Dim hiB As Byte = 0
        Dim Byte1 As String = ""
        Dim Byte2 As String = ""
        Dim BB1 As Byte = 0
        Dim BB2 As Byte = 0
        KeyString = LCase(UserName) & LCase(ProdName)
        Hash = Md5_crypt.DigestStrToHexStr(KeyString)
        HexStr1 = StrFuncs.HexStrToBinStr(Hash)

        ' Only the low 16 bits survive. F_Code 4660 (hex 1234) gives lowB 52 and hiB 18, and 65541
        ' gives the same result as 5.
        Fbits = F_Code And 65535
        lowB = CByte(Fbits And 255)
        hiB = CByte((Fbits And 65280) / 256 And 255)

        Byte1 = Mid(HexStr1, Len(HexStr1), 1)
        Byte2 = Mid(HexStr1, Len(HexStr1) - 1, 1)

        BB1 = Asc(Byte1)
        BB2 = Asc(Byte2)
        BB1 = BB1 Xor lowB
        BB2 = BB2 Xor hiB
        LB = Chr(BB1)
        HB = Chr(BB2)

        HexStr1 = Mid(HexStr1, 1, Len(HexStr1) - 2)
        HexStr1 &= HB & LB
        ' Dropping the first two characters leaves the 14 whose hex form becomes the last 28 key
        ' characters.
        HexStr1 = Mid(HexStr1, 3, Len(HexStr1) - 2)

        HexCd1 = Md5_crypt.DigestStrToHexStr(HexStr1)

        ' ValidateKeyCode recomputes this four-character prefix in the same way from the last 14
        ' bytes of the key.
        HexCd2 = Mid(HexCd1, 1, 2)
        HexCd2 &= Mid(HexCd1, Len(HexCd1) - 1, 2)
        EncodeString = StrFuncs.BinStrToHexStr(HexStr1)

        GenKeyString = HexCd2 & EncodeString

    End Function

    ' validate a KeyCode with given UserName and ProjName
    Function ValidateKeyCode(ByVal KeyCode As String, ByRef UserName As String, ByRef ProjName As String) As Boolean
        Dim EncodeString As String = ""
        Dim LB As String = ""
        Dim UcHB As String = ""
        Dim KeyString As String = ""
        Dim Hash As String = ""
        Dim HC As String = ""
        Dim UC As String = ""
        Dim Validated As Boolean = False
        Dim UserHash As String = ""
        Dim HCchk As String = ""

        If Len(KeyCode) = 32 Then

            LB = StrFuncs.HexStrToBinStr(KeyCode)
            UcHB = Microsoft.VisualBasic.Right(LB, 14)
            UC = Md5_crypt.DigestStrToHexStr(UcHB)
            EncodeString = Microsoft.VisualBasic.Left(UC, 2) & Microsoft.VisualBasic.Right(UC, 2)
            HC = Microsoft.VisualBasic.Left(KeyCode, 4)
            If HC = EncodeString Then Validated = True Else : Validated = False
            If Validated Then

                ' Lowercasing makes the names case-insensitive, matching GenKeyString.
                KeyString = LCase(UserName) & LCase(ProjName)
                UserHash = Md5_crypt.DigestStrToHexStr(KeyString)
                ' Key characters 5 to 28 are the untouched hash bytes, so they must equal the same
                ' slice of the name hash. The final four characters carry the feature code and are
                ' not compared.
                UcHB = Mid(KeyCode, 5, 24)
                HCchk = Mid(UserHash, 5, 24)
                If UcHB = HCchk Then Validated = True Else : Validated = False
            End If
        Else
            Validated = False
        End If
        ValidateKeyCode = Validated
    End Function

    Function ExtractKeyFBits(ByVal KeyCode As String, ByRef UserName As String, ByRef ProjName As String) As Integer
        Dim KeyString As String = ""
        Dim Hash As String = ""
        Dim HC1 As String = ""
        Dim LB As String = ""
        Dim UC As String = ""
        Dim FeatBits As Integer = 0
        Dim highB As Byte = 0
        Dim BB1 As Byte = 0
        Dim lowB As Byte = 0
        Dim BB2 As Byte = 0
        Dim HB As Byte = 0
        Dim LBi As Integer = 0
        Dim HBi As Integer = 0
        Dim FbiTs As Integer = 0

        FbiTs = 0

        If ValidateKeyCode(KeyCode, UserName, ProjName) Then

            KeyString = LCase(UserName) & LCase(ProjName)
            Hash = Md5_crypt.DigestStrToHexStr(KeyString)
            'take the last 2 bytes of hash
            HC1 = Microsoft.VisualBasic.Right(KeyCode, 4)
            UC = Microsoft.VisualBasic.Right(Hash, 4)
            LB = StrFuncs.HexStrToBinStr(HC1)
            UC = StrFuncs.HexStrToBinStr(UC)
            highB = Asc(Mid(LB, 1, 1))
            HBi = Asc(Mid(LB, 2, 1))
            BB1 = Asc(Mid(UC, 1, 1))
            BB2 = Asc(Mid(UC, 2, 1))
            ' Despite its name, lowB receives the high byte. With the example above, this XOR
            ' gives 18 and LBi gives 52, so FbiTs = 18 * 256 Or 52 = 4660.
            lowB = CByte(highB Xor BB1)
            LBi = CInt(HBi Xor BB2)
            FbiTs = (CInt(lowB) * 256) Or LBi

        Else
            ' An invalid key yields 0, the same as a valid key made with feature code 0.
            FbiTs = 0
        End If
        ExtractKeyFBits = FbiTs
    End Function

    ''' <summary>
    ''' Joins groups of GrpLen characters with dashes, and any leftover characters form a shorter
    ''' last group. GrpLen must be positive because it is divided by. Example: 10 characters with
    ''' GrpLen 4 give Fact 2, Rem1 2 and "abcd-efgh-ij".
    ''' </summary>
    Function FormatKeyCode(ByVal StrIn As String, ByVal GrpLen As Integer) As String
        Dim Str As Integer = 0
        Dim Fact As Double = 0
        Dim i As Integer = 0
        Dim Strtp As Integer = 0
        Dim Soff As Integer = 0
        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim Rem1 As Integer = 0
        'Format into groups separated by "-"

        Str = Len(StrIn)
        Fact = Int(Str / GrpLen)
        Rem1 = Str Mod GrpLen
        For i = 0 To Fact - 1
            Strtp = i * GrpLen + 1
            s2 = Mid(StrIn, Strtp, GrpLen)
            If i > 0 Then
                s1 &= "-" & s2
            Else
                s1 &= s2
            End If
        Next
        If Rem1 > 0 Then
            s1 &= "-" & Microsoft.VisualBasic.Right(StrIn, Rem1)
        End If

        FormatKeyCode = s1

    End Function

End Module
