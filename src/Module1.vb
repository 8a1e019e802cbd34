Module Module1
    Sub showtwiceoftwo()
        MsgBox(twice(2))
    End Sub
    Function twice(ByVal num As Integer) As Integer
        Return num * 2
    End Function

    Function numtotext(ByVal text1 As String) As String
        Dim mc As Byte
        Dim tc as Integer
        Dim text2 As String = ""
        Dim text3 As String = ""
        Dim text4 As String = ""

        tc = Len(text1)
        For mc = 1 To tc
            If Mid(text1, mc, 1) = "." Then
                text3 = Right(text1, tc - mc).PadRight(2, "0")
                text4 = Left(text1, mc - 1)
                Exit For
            Else
                text4 = Left(text1, mc)
            End If
        Next mc
        If text4 <> "" Then text2 = changenum(text4) + "บาท"
        If text3 <> "" Then text2 = text2 + changenum(text3) & IIf(changenum(text3) <> "", "สตางค์", "")
        Return text2
    End Function


    Function changenum(ByVal num As String) As String
        Dim p As Integer
        Dim c As Integer
        Dim bt As String = ""
        Dim R As String
        Dim s As String
        num = Trim(Str(Val(num)))
        c = Len(num)
        For p = 1 To c
            ' Place word comes from the digit's position from the right, cycling every six: for
            ' "1234" the first digit is position 4, index 5, "พัน". Units and millions give "".
            R = Choose((c - p + 1) Mod 6 + 1, "แสน", "", "สิบ", "ร้อย", "พัน", "หมื่น")
            s = Choose(Mid(num, p, 1) + 1, "ศูนย์", "หนึ่ง", "สอง", "สาม", "สี่", "ห้า", "หก", "เจ็ด", "แปด", "เก้า")
            If R = "สิบ" And s = "หนึ่ง" Then s = ""
            If s = "หนึ่ง" And R = "" And c <> 1 Then s = "เอ็ด"
            ' A seven-digit number's leading one stays "หนึ่ง", so 1000000 reads "หนึ่งล้าน".
            If p = 1 And s = "เอ็ด" And c > 1 Then s = "หนึ่ง"
            If R = "สิบ" And s = "สอง" Then s = "ยี่"
            If R = "" And (c - p + 1) > 6 Then R = "ล้าน"
            If s <> "ศูนย์" Then
                bt = bt + s + R
            ElseIf R = "ล้าน" Then
                bt = bt + R
            End If
        Next
        Return bt
    End Function
End Module
