Class CodeGen

    Private RandomInitValGlob
    Private ArrByte() As Byte

  
    Public Sub New()

    End Sub

    Sub RandomInit(RandomInitVal)
        RandomInitValGlob = RandomInitVal
    End Sub

    Function GenRandom(ModoluVal As Integer)
        Dim RndVal As Object, DVal, GenRndModVal As Integer

        RndVal = CalVal(RandomInitValGlob * 3621)
        RndVal = CalVal(1 + RndVal)

        DVal = 10000

        RandomInitValGlob = ADRMOD(RndVal, DVal)

        'Rückgabe
        GenRndModVal = ADRMOD(RandomInitValGlob, ModoluVal)
        GenRandom = GenRndModVal
    End Function

    Function ADRMOD(v As Double, ByRef basis As Integer) As Integer
        Dim ttf As Double
        Dim retttf As String
        ttf = v / basis
        retttf = Replace(Format(ttf, "0.00000000000000000000000000000000000000000000000"), ".", ",")
        ADRMOD = (ttf - CInt(Left(retttf, InStr(retttf, ",", CompareMethod.Binary) - 1))) * basis
    End Function

    Public Function VerBuxelLeft(VerStr As String) As String
        Dim RetStr As String
        Dim i As Integer
        Dim BVal1 As Short

        RetStr = Left(VerStr, 1)
        For i = 2 To Len(VerStr)
            BVal1 = AscW(Mid(VerStr, i, 1)) + AscW(Right(RetStr, 1))
            If BVal1 >= 256 Then
                BVal1 = BVal1 - 256
            End If
            RetStr = RetStr & ChrW(BVal1)
        Next i
        VerBuxelLeft = RetStr
    End Function

    Function VerBuxelRight(VerStr As String) As String
        Dim RetStr As String
        Dim i As Integer
        Dim BVal1 As Short
        RetStr = Right(VerStr, 1)
        For i = Len(VerStr) To 2 Step -1
            BVal1 = AscW(Mid(VerStr, i - 1, 1)) + AscW(Left(RetStr, 1))
            Do While BVal1 >= 256
                BVal1 = BVal1 - 256
            Loop
            RetStr = ChrW(BVal1) & RetStr
        Next i
        VerBuxelRight = RetStr
    End Function

    Function EntBuxelLeft(EntStr As String) As String
        Dim RetStr As String
        Dim i As Integer
        Dim BVal1 As Short
        RetStr = Left(EntStr, 1)
        For i = 2 To Len(EntStr)
            BVal1 = AscW(Mid(EntStr, i, 1)) - AscW(Mid(EntStr, i - 1, 1))
            If BVal1 < 0 Then
                BVal1 = BVal1 + 256
            End If
            RetStr = RetStr & ChrW(BVal1)
        Next i
        EntBuxelLeft = RetStr
    End Function

    Function EntBuxelRight(EntStr As String) As String
        Dim RetStr As String
        Dim i As Integer
        Dim BVal1 As Short
        RetStr = Right(EntStr, 1)
        For i = Len(EntStr) To 2 Step -1
            BVal1 = AscW(Mid(EntStr, i - 1, 1)) - AscW(Mid(EntStr, i, 1))
            If BVal1 < 0 Then
                BVal1 = BVal1 + 256
            End If
            RetStr = ChrW(BVal1) & RetStr
        Next i
        EntBuxelRight = RetStr
    End Function

    Function LSH(ByVal SByte_Renamed As Byte, ByVal ShiftCount As Short, Optional ByRef RapAroundEnable As Boolean = True)
        Dim i As Short
        Dim CarryHigh As Boolean
        Dim CarryLow As Boolean

        For i = 1 To Math.Abs(ShiftCount)
            If (SByte_Renamed And CByte(&H80)) = CByte(&H80) Then
                'Es wird ein '1' als höchstwertiges Bit um 1 Stelle weiter nach links geshiftet
                If (ShiftCount > 0) Then
                    'Wird bei zu grosser Linksverschiebung das höchstwertige Bit ausradiert
                    SByte_Renamed = SByte_Renamed And 127
                End If
                CarryHigh = True
            End If
            If (SByte_Renamed And 1) = 1 Then
                'Es wird ein '1' als niederwertigstes Bit um 1 Stelle weiter nach rechts geshiftet
                CarryLow = True
            End If
            If (ShiftCount < 0) Then
                'Rechtsverschiebung
                SByte_Renamed = SByte_Renamed \ 2
                If CarryLow And RapAroundEnable Then
                    'Wird bei Rechtsverschiebung das herausgeshiftete User-Bit in die Reverse Carry-Bit-Stelle eingefügt
                    SByte_Renamed = SByte_Renamed Or 128
                    CarryLow = False
                End If
            Else
                'Linksverschiebung
                SByte_Renamed = SByte_Renamed * 2
                If CarryHigh And RapAroundEnable Then
                    'Wird bei Linksverschiebung das herausgeshiftete User-Bit in die Reverse Carry-Bit-Stelle eingefügt
                    SByte_Renamed = SByte_Renamed Or 1
                    CarryHigh = False
                End If
            End If
        Next i
        LSH = SByte_Renamed
    End Function

    Function BitReverse(SByte_Renamed As Byte)
        Dim i As Short
        Dim RetByte As Byte = 0

        '1) Mit Hilfe der Funktion LSH
        'wird die Bitstelle im zu deckodierenden Byte extrahiert
        'so dass im Endergebnis nur an der im Durchlauf entsprechenden Bitstelle eine 1 stehten bleibt
        '2) Wenn diese Bedingung in 1) zutrifft wird in der
        'Reverse nunmehr ebenfalls durch bitweise Ver-Odern
        'im Durchlauf an der entsprechnden Stelle eine '1'
        'eingetragen
        For i = 0 To 8
            If (LSH(&H80, -i, False) And SByte_Renamed) = LSH(&H80, -i, False) Then
                RetByte = RetByte Or LSH(&H80, -(7 - i), False)
            End If
        Next i
        BitReverse = RetByte
    End Function

    Function SetBitBytePos(Bytes As String, Ins As String, n As Short) As String
        Dim InsByte As Byte
        Dim Msk As Byte
        Dim ShftCount As Short
        Dim BytesTailfrom3Pos As String
        Dim RetStr As String
        Dim tmpByte As Byte

        BytesTailfrom3Pos = Mid(Bytes, 1, Fix(n / 8))
        RetStr = Mid(Bytes, Fix(n / 8) + 3, Len(Bytes))
        'Linksverschiebung,damit das zu setzende Byte um die Bitanzahl der zu setzenden Position verschoben ist
        ShftCount = n - Fix(n / 8) * 8
        InsByte = AscW(Ins)
        InsByte = LSH(InsByte, ShftCount, False)
        MSK = &HFFS
        MSK = LSH(MSK, -(8 - ShftCount), False)
        'bytes vor dem einzufügenden Byte extrahieren
        tmpByte = AscW(Mid(Bytes, Fix(n / 8) + 1, 1)) And MSK
        tmpByte = tmpByte Or InsByte
        BytesTailfrom3Pos = BytesTailfrom3Pos & ChrW(tmpByte)
        'jetzt alle Bytes von da weg sichern damit der Linksshift das
        'oberst zu setzende Bit nicht ausradiert
        tmpByte = AscW(Ins)
        'Rechtsshift um den selben Betrag wie die Maske nach links verschoben
        tmpByte = LSH(tmpByte, -(8 - ShftCount), False)
        'die restlichen Bytes nach dem zu setzenden sollen
        'natürlich unberührt bleiben
        If Fix(n / 8) + 2 <= Len(Bytes) Then
            InsByte = &HFFS
            InsByte = LSH(InsByte, ShftCount, False)
            InsByte = AscW(Mid(Bytes, Fix(n / 8) + 2, 1)) And InsByte
        Else
            InsByte = 0
        End If
        BytesTailfrom3Pos = BytesTailfrom3Pos & ChrW(InsByte Or tmpByte)
        SetBitBytePos = BytesTailfrom3Pos & RetStr
    End Function

    Function GetBitBytePos(Bytes As String, n As Short) As String
        Dim ShftCount As Short
        Dim BytesTailfrom3Pos As String
        Dim RetStr As String
        Dim Byte1 As Byte
        Dim Byte2 As Byte
        Dim RetByte As Byte

        BytesTailfrom3Pos = Mid(Bytes, 1, Fix(n / 8))
        RetStr = Mid(Bytes, Fix(n / 8) + 3, Len(Bytes))
        'Linksverschiebung
        ShftCount = n - Fix(n / 8) * 8
        'bytes vor dem zu extrahierenden Bit extrahieren
        Byte1 = AscW(Mid(Bytes, Fix(n / 8) + 1, 1))
        'danach extrahieren wenn vorhanden
        If Fix(n / 8) + 2 <= Len(Bytes) Then
            Byte2 = AscW(Mid(Bytes, Fix(n / 8) + 2, 1))
        End If
        Byte1 = LSH(Byte1, -ShftCount, False)
        Byte2 = LSH(Byte2, (8 - ShftCount), False)
        RetByte = Byte1 Or Byte2

        GetBitBytePos = ChrW(RetByte)
    End Function

    Public Function Code(codestr As String, InitValRndGen As Object) As String
        Dim CodeString As String
        Dim i As Integer
        Dim LenOfStr As Integer
        Dim Rndval() As Integer

        CodeString = codestr

        'Synonyme Buxels auflösen
        CodeString = VerBuxelLeft(CodeString)
        'Synonyme Buxels auflösen
        CodeString = VerBuxelRight(CodeString)
        ''Synonyme Buxels auflösen
        CodeString = VerBuxelLeft(CodeString)

        LenOfStr = Len(CodeString) * 16 - 16 'in Bit
        ReDim Rndval(LenOfStr - 1)

        RandomInit(InitValRndGen)

        For i = LenOfStr - 1 To 0 Step -1 'Die Reihenfolge muss umgekehrt sein als beim decode
            Rndval(i) = GenRandom(255)
        Next i

        'nun ein byte rückwärts laufen und das Bit das nicht gesetzt werden darf ausradieren und auffüllen mit Rndval
        For i = 0 To (LenOfStr / 2) - 1 'der erste Durchlauf betrifft den Decode Code am Schluss der Verschlüsselung
            CodeString = SetBitBytePos(CodeString, ChrW(BitReverse(255 And (Rndval(i) + AscW(GetBitBytePos(CodeString, CShort(i)))))), CShort(i))
        Next i
        Code = ""
        For i = 1 To Len(CodeString)
            Code = Code & " " & Right("00" & Hex(AscW(Mid(CodeString, i, 1))), 2)
        Next i
    End Function

    Function Decode(codestr As String, InitValRndGen As Object)
        Dim i As Integer
        Dim DeCodeString As String
        Dim Rndval() As Integer
        Dim LenOfStr As Integer

        Decode = "" : DeCodeString = ""
        codestr = Replace(codestr, " ", "", Compare:=CompareMethod.Binary)

        For i = 1 To Len(codestr) Step 2
            DeCodeString = DeCodeString & ChrW(CInt(Val("&H" & Mid(codestr, i, 2))))
        Next i
        LenOfStr = Len(DeCodeString) * 16 - 16

        ReDim Rndval(LenOfStr - 1)

        RandomInit(InitValRndGen)

        For i = LenOfStr - 1 To 0 Step -1 'nicht ändern
            Rndval(i) = GenRandom(255)
        Next i

        For i = LenOfStr / 2 - 1 To 0 Step -1 'Die Reihenfolge muss umgekehrt sein als beim code
            DeCodeString = SetBitBytePos(DeCodeString, ChrW(255 And (BitReverse(CByte(AscW(GetBitBytePos(DeCodeString, CShort(i))))) - Rndval(i))), CShort(i))
        Next i

        'Synonyme Buxels wieder einfügen (waren ja zu diesem Zeitpunkt wegdefiniert)
        DeCodeString = EntBuxelLeft(DeCodeString)
        'Synonyme Buxels wieder einfügen (waren ja zu diesem Zeitpunkt wegdefiniert)
        DeCodeString = EntBuxelRight(DeCodeString)
        ''Synonyme Buxels wieder einfügen (waren ja zu diesem Zeitpunkt wegdefiniert)
        DeCodeString = EntBuxelLeft(DeCodeString)
        Decode = DeCodeString
    End Function

    Function StringToNumber(str_Renamed As String) As Integer

        If Len(str_Renamed) = 0 Then
            StringToNumber = 1
        Else
            StringToNumber = (AscW(Left$(str_Renamed, 1)) * StringToNumber(Mid$(str_Renamed, 2))) Mod 17647
        End If
    End Function

    Private Structure codedata

        Public AppNr As String
        Public AcadSN As String
        Public DongleNr As String
        Public ADate As String
        Public FName As String
        Public Schutz As String

    End Structure

    Public Function GenerateCode(codestr As String, valstr As String) As String
        Dim codeval As Object
        Dim initval As Object
        Dim tmp As Object
        Dim i As Short

        codeval = Split(valstr, ";")
        initval = 1

        For i = LBound(codeval) To UBound(codeval)
            On Error Resume Next
            tmp = CDec(codeval(i))
            If Err.Number <> 0 Then
                codeval(i) = StringToNumber(codeval(i))
            Else
                codeval(i) = tmp
            End If
            On Error GoTo 0

            initval = initval * codeval(i)
            initval = CDec(initval)
            initval = CalVal(initval)

        Next i

        codestr = Replace(codestr, ";", "", Compare:=CompareMethod.Binary)
        Return Trim(Code(codestr, initval))
    End Function

    Public Function ReadCode(codestr As String, valstr As String) As CodeInfo

        Dim codeval As Object
        Dim initval As Object
        Dim tmp As Object
        Dim i As Short

        codeval = Split(valstr, ";")
        initval = 1

        For i = LBound(codeval) To UBound(codeval)

            On Error Resume Next
            If Not Decimal.TryParse(codeval(i), tmp) Then
                tmp = StringToNumber(codeval(i))
            End If
            codeval(i) = tmp
            On Error GoTo 0

            initval = initval * codeval(i)
            initval = CDec(initval)

            initval = CalVal(initval)
        Next i

        codestr = Trim(Decode(codestr, initval))

        Dim ci As New CodeInfo(codestr, "", "")

        Return ci
    End Function

    Private Function check_Schutz(name As String, Schutz As String) As Boolean

        check_Schutz = False
        If Len(Schutz) = 2 Then
            If UCase(Left(name, 1)) = UCase(Left(Schutz, 1)) Then
                If UCase(Right(name, 1)) = UCase(Right(Schutz, 1)) Then
                    check_Schutz = True
                End If
            End If
        End If
    End Function

    Function CalVal(ByVal IVal)
        Dim i As Short
        Dim dVal1 As Decimal

        IVal = CDec(IVal)
        For i = 15 To 0 Step -1
            dVal1 = &H80000000L
            dVal1 = dVal1 * (10 ^ i)
            While IVal >= dVal1
                If i = 0 Then
                    IVal = IVal - (dVal1 * 2)
                Else
                    IVal = IVal - dVal1
                End If
            End While
        Next i
        IVal = CDec(IVal)
        For i = 15 To 0 Step -1
            dVal1 = &H80000000L
            dVal1 = dVal1 * (10 ^ i)
            While IVal <= -dVal1
                If i = 0 Then
                    IVal = IVal + (dVal1 * 2)
                Else
                    IVal = IVal + dVal1
                End If
            End While
        Next i
        CalVal = IVal
    End Function

End Class
