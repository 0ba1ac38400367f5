''' <summary>
''' Computes a 16-bit CRC over the ASCII bytes of a string, four bits at a time, using two 16-entry
''' tables. It uses that CRC to build and check numeric keys that link a record number to a serial
''' number. The CRC register is kept in two byte fields, and ComputeCRC16 resets both to 255 before
''' each run.
''' </summary>
Public Class CRC16

    ''' <summary>
    ''' Each table is indexed by a 4-bit value. LookupHigh is XORed into the high byte and LookupLow
    ''' into the low byte.
    ''' </summary>
    Private LookupHigh() As Byte = New Byte() { _
        &H0, &H10, &H20, &H30, &H40, &H50, &H60, &H70, _
        &H81, &H91, &HA1, &HB1, &HC1, &HD1, &HE1, &HF1}
    Private LookupLow() As Byte = New Byte() { _
        &H0, &H21, &H42, &H63, &H84, &HA5, &HC6, &HE7, _
        &H8, &H29, &H4A, &H6B, &H8C, &HAD, &HCE, &HEF}


    Dim CRC16_High As Byte = 255
    Dim CRC16_Low As Byte = 255

    Public Function ComputeCRC16(ByVal str As String) As Integer
        Dim chTemp As Byte
        Dim chChars() As Byte
        Dim crc As Integer

        CRC16_High = 255
        CRC16_Low = 255

        ' The ASCII encoder turns characters outside ASCII into '?' before they are hashed.
        chChars = System.Text.Encoding.ASCII.GetBytes(str)

        For Each chTemp In chChars
            CRC16_Update(chTemp)
        Next

        ' Joins the two bytes into one value. For example, high 0x12 and low 0x34 give 4660
        ' (0x1234).
        crc = CRC16_High * 256 + CRC16_Low

        Return crc
    End Function

    Public Function EncodeKey(ByVal target_record As Short, ByVal SerialNo As Short) As String
        Dim Key As String
        Dim ukey As Long
        Dim crc As Long
        Dim crcCalc As New CRC16

        Try
            ' The key number is record*5252 + serial + 3. For example, record 2 with serial 10
            ' gives 10517. The key is then "10517-" followed by the CRC of that text as four
            ' uppercase hex digits.
            ukey = target_record * 5252
            ukey = ukey + (SerialNo + 3)
            Key = ukey.ToString
            crc = crcCalc.ComputeCRC16(Key)
            Key = Key + "-" + crc.ToString("X4")
        Catch ex As Exception
            Return ""
        End Try

        Return Key
    End Function

    Public Function DecodeKey(ByVal Key As String, ByVal SerialNo As Short) As Integer
        Dim slots() As String
        Dim sCRC As String
        Dim crcCalc As New CRC16
        Dim crc1 As Long
        Dim crc2 As Long
        Dim sNbr As String
        Dim iNbr As Integer
        Dim TargetRecord As Short = -1
        Dim Nbr As Long

        slots = Key.Split("-")
        sNbr = slots(0)
        sCRC = slots(1)
        Nbr = Val(sNbr)
        ' Val can return a negative number for hex text with the top bit set. Adding 65536 brings
        ' it back into 0 to 65535 so it can be compared with ComputeCRC16.
        crc2 = Val("&H" + sCRC)
        If crc2 < 0 Then crc2 = 65536 + crc2
        crc1 = crcCalc.ComputeCRC16(sNbr)
        If crc1 <> crc2 Then Return -1
        Nbr = Val(sNbr)
        Nbr = Nbr - (SerialNo + 3)
        ' This undoes EncodeKey. With serial 10, 10517 - 13 = 10504, which is 2*5252 with nothing
        ' left over, so 2 is returned. A CRC mismatch or a remainder above zero returns -1.
        iNbr = Nbr Mod 5252
        If iNbr > 0 Then
            Return -1
        Else
            TargetRecord = CShort(Nbr / 5252)
        End If
        Return TargetRecord

    End Function

    Private Sub Update4Bits(ByVal val As Byte)
        Dim CRC16_High_Index As Short
        Dim temp As Byte

        Dim temp1 As Byte

        ' The index is the top nibble of the register XOR the input nibble. The register then
        ' shifts left four bits across both bytes, and then the table values are XORed in.
        CRC16_High_Index = (CRC16_High >> 4)

        CRC16_High_Index = CRC16_High_Index Xor val
        CRC16_High = (CRC16_High << 4) Or (CRC16_Low >> 4)
        CRC16_Low = (CRC16_Low << 4)

        temp = LookupHigh(CRC16_High_Index And &HF)
        temp1 = LookupLow(CRC16_High_Index And &HF)

        CRC16_High = CRC16_High Xor temp
        CRC16_Low = CRC16_Low Xor temp1
    End Sub

    Private Sub CRC16_Update(ByVal val As Byte)
        ' The high nibble is fed in first, then the low nibble.
        Update4Bits(val >> 4)
        Update4Bits(val And 15)
    End Sub
End Class
