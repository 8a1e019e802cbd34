''' <summary>
''' Converts an amount string such as "12.50" into Thai words for baht and satang. numtotext splits
''' the text at the first ".", then passes each part to changenum, which spells the digits with
''' their place words. A separate pair of routines doubles a number and shows the result in a
''' message box.
''' </summary>
Module Module1
    Sub showtwiceoftwo()
        MsgBox(twice(2))
    End Sub
    Function twice(ByVal num As Integer) As Integer
        Return num * 2
    End Function

    Function numtotext(ByVal amount As String) As String
        Dim mc As Byte
        Dim tc as Integer
        Dim words As String = ""
        Dim satang As String = ""
        Dim baht As String = ""

        tc = Len(amount)
        For mc = 1 To tc
            If Mid(amount, mc, 1) = "." Then
                ' For "12.5" the dot is at 3, so satang is "5" padded to "50" and baht is "12".
                satang = Right(amount, tc - mc).PadRight(2, "0")
                baht = Left(amount, mc - 1)
                Exit For
            Else
                baht = Left(amount, mc)
            End If
        Next mc
        If baht <> "" Then words = changenum(baht) + "บาท"
        ' A zero fraction such as "00" spells to "", so no สตางค์ is added.
        If satang <> "" Then words = words + changenum(satang) & IIf(changenum(satang) <> "", "สตางค์", "")
        Return words
    End Function


    Function changenum(ByVal num As String) As String
        Dim p As Integer
        Dim c As Integer
        Dim words As String = ""
        Dim place As String
        Dim digit As String
        ' Val then Str drops leading zeros, and Trim removes the leading space that Str gives a
        ' positive number.
        num = Trim(Str(Val(num)))
        c = Len(num)
        For p = 1 To c
            ' Place word comes from the digit's position from the right, cycling every six: for
            ' "1234" the first digit is position 4, index 5, "พัน". Units and millions give "".
            place = Choose((c - p + 1) Mod 6 + 1, "แสน", "", "สิบ", "ร้อย", "พัน", "หมื่น")
            digit = Choose(Mid(num, p, 1) + 1, "ศูนย์", "หนึ่ง", "สอง", "สาม", "สี่", "ห้า", "หก", "เจ็ด", "แปด", "เก้า")
            If place = "สิบ" And digit = "หนึ่ง" Then digit = ""
            ' A trailing one becomes เอ็ด, so 21 reads ยี่สิบเอ็ด.
            If digit = "หนึ่ง" And place = "" And c <> 1 Then digit = "เอ็ด"
            ' A seven-digit number's leading one stays "หนึ่ง", so 1000000 reads "หนึ่งล้าน".
            If p = 1 And digit = "เอ็ด" And c > 1 Then digit = "หนึ่ง"
            If place = "สิบ" And digit = "สอง" Then digit = "ยี่"
            If place = "" And (c - p + 1) > 6 Then place = "ล้าน"
            If digit <> "ศูนย์" Then
                words = words + digit + place
            ElseIf place = "ล้าน" Then
                words = words + place
            End If
        Next
        Return words
    End Function
End Module
