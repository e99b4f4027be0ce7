''' <summary>
''' Computes the Modbus-style CRC-16 (start FFFF, reflected polynomial A001) over the shared crcbuff
''' and stores it as hex text in crcHi and crcLo. validate_data copies rxbuff bytes 0..c into
''' crcbuff, then checks the two bytes after them against that CRC.
''' </summary>
Module crc16
    Public Sub cal_crc_value(ByVal count As Integer)
        Dim crcHex As String
        Dim crcval As Integer
        Dim flags, j As Integer

        crcval = &HFFFF
        Dim x As Integer = 0
        flags = 0
        While (x <> count)
            crcval = crcval Xor crcbuff(x)
            For j = 0 To 7
                If (crcval And &H1) = &H1 Then
                    ' Clearing bit 0 makes the value even, so the division below is an exact right
                    ' shift with no rounding.
                    crcval -= 1
                    flags = 1
                End If

                crcval /= 2
                crcval = crcval And &H7FFF

                If flags = 1 Then
                    crcval = crcval Xor &HA001
                    flags = 0
                End If
            Next
            x += 1
        End While

        crcval = crcval And &HFFFF
        crcHex = Hex(crcval)
        If Len(crcHex) > 4 Then crcHex = Right(crcHex, 4)
        While Len(crcHex) <> 4
            crcHex = "0" + crcHex
        End While

        ' The low byte goes to crcHi, so CRC 1234 gives crcHi "34" and crcLo "12".
        crcHi = Right(crcHex, 2)
        crcLo = Left(crcHex, 2)

    End Sub

    Public Function validate_data(ByVal c As Integer) As Boolean
        Dim hi As String, lo As String
        Dim i As Integer
        For i = 0 To c
            crcbuff(i) = rxbuff(i)
        Next
        cal_crc_value(c + 1)

        hi = Hex(rxbuff(c + 1))
        lo = Hex(rxbuff(c + 2))

        ' Hex drops leading zeros (10 gives "A"), so pad to two characters.
        If Len(hi) = 1 Then
            hi = "0" + hi
        End If

        If Len(lo) = 1 Then
            lo = "0" + lo
        End If

        If (hi = crcHi And lo = crcLo) Then
            Return True
        Else
            Return False
        End If

    End Function

End Module
