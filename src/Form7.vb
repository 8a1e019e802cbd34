' Windows form that lists, adds, deletes and updates rows of table tbthai (fid, fname, fsalary) in
' an Access file through one shared OleDb connection. read_mdb fills ListBox1 on load and after
' each change, storing each row as "fid,fname,fsalary". Button1 splits the selected item back into
' the text boxes. Each database action opens cn, runs a freshly built command, then closes cn.
Imports System.Data.OleDb

Public Class Form7
  Dim strdb As String = "c:\dthai97.mdb"
  Dim strconn As String = "provider=microsoft.jet.oledb.4.0;data source=" & strdb
  Dim strsql As String
  Dim cn As New OleDbConnection(strconn)
  ''' <summary>
  ''' Built while strsql is still unset; each database method replaces cm before running it.
  ''' </summary>
  Dim cm As New OleDbCommand(strsql, cn)
  Dim dr As OleDbDataReader

  Private Sub Form7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    read_mdb()
  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    Dim a() As String
    Dim s As String
    If ListBox1.SelectedIndex <> -1 Then
      s = ListBox1.Items.Item(ListBox1.SelectedIndex)
      ' For the item "7,A,15000", a(0)="7", a(1)="A" and a(2)="15000".
      a = Split(s, ",")
      TextBox1.Text = a(0)
      TextBox2.Text = a(1)
      TextBox3.Text = a(2)
      ' Keeps a running salary total: "100" plus "15000" gives 15100. TextBox4 must already hold a
      ' number.
      TextBox4.Text = CInt(TextBox4.Text) + CInt(a(2))
    End If
  End Sub
  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    strsql = "insert into tbthai values(?"
    strsql &= ",?"
    strsql &= ",?)"
    MsgBox(strsql)
    cm = New OleDbCommand(strsql, cn)
    ' OleDb binds ? placeholders by position, so the order of adding, not the names, decides which
    ' value fills each slot.
    cm.Parameters.AddWithValue("@fid", TextBox1.Text)
    cm.Parameters.AddWithValue("@fname", TextBox2.Text)
    cm.Parameters.AddWithValue("@fsalary", TextBox3.Text)
    cn.Open()
    Try
      dr = cm.ExecuteReader
    Finally
      cn.Close()
    End Try
    read_mdb()
  End Sub

  Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
    strsql = "delete from tbthai where fid=?"
    cm = New OleDbCommand(strsql, cn)
    cm.Parameters.AddWithValue("@fid", TextBox1.Text)
    cn.Open()
    Try
      dr = cm.ExecuteReader
    Finally
      cn.Close()
    End Try
    read_mdb()
  End Sub

  Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
    strsql = "update tbthai set "
    strsql &= "fname=?,"
    strsql &= "fsalary=? "
    strsql &= "where fid = ?"
    cm = New OleDbCommand(strsql, cn)
    ' Added in the same order as the placeholders: fname, fsalary, then fid.
    cm.Parameters.AddWithValue("@fname", TextBox2.Text)
    cm.Parameters.AddWithValue("@fsalary", TextBox3.Text)
    cm.Parameters.AddWithValue("@fid", TextBox1.Text)
    cn.Open()
    Try
      cm.ExecuteReader()
    Finally
      cn.Close()
    End Try
    read_mdb()
  End Sub

  Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
    Dim s As String = ""
    strsql = "select fid,fname,fsalary from tbthai"
    cm = New OleDbCommand(strsql, cn)
    cn.Open()
    dr = cm.ExecuteReader
    Do While dr.Read
      ' Chr(10) puts each row on its own line in the message box.
      s &= dr(0) & "," & dr(1) & "," & dr(2) & Chr(10)
    Loop
    cn.Close()
    MsgBox(s)
  End Sub

  Sub read_mdb()
    ' Clearing first keeps a reload from duplicating existing items.
    ListBox1.Items.Clear()
    strsql = "select fid,fname,fsalary from tbthai"
    cm = New OleDbCommand(strsql, cn)
    cn.Open()
    dr = cm.ExecuteReader
    Do While dr.Read
      ListBox1.Items.Add(dr(0) & "," & dr(1) & "," & dr(2))
    Loop
    cn.Close()
  End Sub

End Class
