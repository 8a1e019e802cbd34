' Downloads the page whose address is in TextBox1, picks out jpg and gif addresses from its src
' attributes and saves each image to a numbered local file. Button1_Click saves the page to a
' temporary file, parses and de-duplicates the image addresses, lists them in TextBox2, then calls
' loadimage for each one while advancing the progress bar. loadimage and Button1_Click share the
' counter i and the read buffer. Button1_Click resets i to 0 first, so file numbering restarts
' with each run.
Imports System.IO
Imports System.Net
Public Class Form6
    Dim fw As FileStream
    Dim req As WebRequest
    Dim resp As WebResponse
    Dim webstream As Stream
    ''' <summary>
    ''' Declared bound 1000 gives 1001 bytes, but each read fills at most the first 1000.
    ''' </summary>
    Dim data(1000) As Byte
    Dim dataLen As Integer 
    ''' <summary>
    ''' File sequence number; for example, 7 with "jpg" names the file getimg0007.jpg.
    ''' </summary>
    Dim i As Integer
    Dim web As String   

    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        web = "http://www.gallery.example/actress/joom.htm"
        TextBox1.Text = web
    End Sub

    '*****************************************
    Public Sub loadimage(ByVal f As String, ByVal last3 As String)
        ' If the request or response fails, the method returns before i is incremented, so no file
        ' is created and no number is used.
        Try
            req = WebRequest.Create(f)
            resp = req.GetResponse()
            webstream = resp.GetResponseStream()
        Catch ex As Exception
            Return
        End Try
        i += 1
        Dim flagimg As Byte = 0
        Dim namefile As String = "c://getimg" & Format(i, "0000") & "." & last3
        fw = New FileStream(namefile, FileMode.Create, FileAccess.Write)
        Try
            ' Copies the response in chunks of up to 1000 bytes until Read returns 0.
            Do
                dataLen = webstream.Read(data, 0, 1000)
                If dataLen = 0 Then
                    Exit Do
                End If
                fw.Write(data, 0, dataLen)
                flagimg = 1
            Loop
        Finally
            ' Closes both the response and the file whether or not a read throws.
            resp.Close()
            fw.Close()
        End Try
        cntimg.Refresh()
        ' A response with no bytes leaves an empty file, which is removed here.
        If flagimg = 0 Then
            My.Computer.FileSystem.DeleteFile(namefile)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim myFile As String = "c://tmp.txt"
        Dim s() As String
        Dim s1() As String
        Dim incol, urlimg, last3 As String
        Dim stepimg As Double
        urlimg = ""
        cntimg.Text = 0
        If My.Computer.FileSystem.FileExists(myFile) Then
            My.Computer.FileSystem.DeleteFile(myFile)
        End If
        My.Computer.Network.DownloadFile(TextBox1.Text, myFile)
        s = Split(My.Computer.FileSystem.ReadAllText(myFile), vbLf)
        Dim tblist As New Hashtable        
        For Each r In s
            ' Dropping double quotes turns src="a.jpg" into src=a.jpg, and splitting on "<" starts
            ' each piece at a tag.
            incol = Replace(r, Chr(34), "")
            s1 = Split(incol, "<")
            For Each r2 In s1
                ' For "img src=p/a.jpg width=5>", the text after "src=" is cut at ">" and then at
                ' the first space, leaving "p/a.jpg".
                s = Split(r2, "src=")
                If s.Length > 1 Then
                    s = Split(s(1), ">")
                    If s.Length > 1 Then
                        s = Split(s(0), Chr(32))
                    End If
                    '=========================
                    last3 = ""
                    If s(0).Length >= 3 Then
                        last3 = s(0).Substring(s(0).Length - 3, 3)
                    End If
                    ' The extension test is case-sensitive, so "JPG" is not matched.
                    If s(0).Length > 7 And (last3 = "jpg" Or last3 = "gif") Then
                        urlimg = s(0)
                        ' When the address ends in "/", src values are resolved against it, so relative
                        ' ones are prefixed and absolute or root-relative ones keep their own host.
                        If TextBox1.Text.Substring(TextBox1.Text.Length - 1, 1) = "/" Then
                            Dim resolved As Uri = Nothing
                            urlimg = If(Uri.TryCreate(New Uri(TextBox1.Text), s(0), resolved), resolved.ToString, TextBox1.Text + s(0))
                        End If
                        Try
                            ' Hashtable.Add throws on a key it already holds, so a repeated
                            ' address is skipped and not counted.
                            tblist.Add(urlimg, "")
                            cntimg.Text = cntimg.Text + 1
                        Catch ex As Exception                            
                            Continue For
                        End Try
                    End If
                End If
            Next
        Next
        ' If no image was found, the raw page text is shown instead.
        If cntimg.Text = 0 Then
            Me.TextBox2.Text = My.Computer.FileSystem.ReadAllText(myFile)
            Return
        End If
        '=========================
        Dim entry As Object
        Me.TextBox2.Text = ""
        ' Hashtable enumeration order is not the order in which addresses were found.
        For Each entry In tblist
            Me.TextBox2.Text &= entry.key & vbCr & vbLf
        Next
        ' The trailing line break yields a final empty entry, which the length check below skips.
        s = Split(Me.TextBox2.Text, vbNewLine)
        i = 0
        ' For example, a maximum of 100 with 8 images gives a step of 12.5.
        stepimg = ProgressBar1.Maximum / cntimg.Text
        ProgressBar1.Value = 1
        For Each r In s            
            last3 = ""
            If r.Length > 0 Then
                last3 = r.Substring(r.Length - 3, 3)
            End If
            If last3 = "jpg" Or last3 = "gif" Then
                loadimage(r, last3)
                ' Keeps Value below the bar's maximum.
                If ProgressBar1.Value + stepimg < ProgressBar1.Maximum Then
                    ProgressBar1.Value += stepimg
                End If
            End If
        Next
        '=========================
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Switches between the default address and one other; any other text is left unchanged.
        If TextBox1.Text = web Then
            TextBox1.Text = "http://www.magazinedee.com/"
        ElseIf TextBox1.Text = "http://www.magazinedee.com/" Then
            TextBox1.Text = web
        End If
    End Sub
End Class
