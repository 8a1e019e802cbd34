Imports System.Data.OleDb
Imports System.Reflection

' Runs Form7 on a database made from src/dthai97.sql.
Public Class Form7Tests
    Inherits InCFolder

    ''' <summary>
    ''' The form is built with the test object, but it is shown only after New fills the table, so
    ''' its opening list holds both rows.
    ''' </summary>
    ReadOnly form As New Form7

    Sub New()
        ' The script is copied next to the test assembly; it creates tbthai in c:\dthai97.mdb
        ' inside this test's folder.
        Run(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dthai97.sql")))
        Run("insert into tbthai values(?,?,?)", 1, "Somchai", 1000)
        Run("insert into tbthai values(?,?,?)", 2, "Malee", 250)
        form.Show()
    End Sub

    ''' <summary>
    ''' Each call opens its own connection, binds values to the "?" marks in order, and uses
    ''' ExecuteReader even for statements that return no rows.
    ''' </summary>
    Shared Sub Run(sql As String, ParamArray values() As Object)
        Dim cn As New OleDbConnection("provider=microsoft.jet.oledb.4.0;data source=c:\dthai97.mdb")
        Dim cm As New OleDbCommand(sql, cn)
        For Each value In values
            ' The name is ignored; only the order of values counts.
            cm.Parameters.AddWithValue("", value)
        Next
        cn.Open()
        cm.ExecuteReader()
        cn.Close()
    End Sub

    Function Listed() As String()
        ' Each item reads "id,name,salary".
        Return form.ListBox1.Items.Cast(Of String).ToArray()
    End Function

    ' Clicks the button and closes the message box that it shows, from a timer; returns the box's text.
    Function ClickThroughMessage(button As Button) As String
        Dim text As String = Nothing
        ' A WinForms Timer ticks on the UI thread, so it still runs while the modal box's own
        ' message loop keeps PerformClick waiting.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms
                    If box.GetType().Name = "MessageBoxForm" Then
                        ' The box is found by its runtime type name, and its text is read through
                        ' reflection from the non-public field msgbox_text.
                        text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                        ' The timer is stopped first, so a later tick does not look for the box
                        ' again.
                        timer.Stop()
                        box.Close()
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        button.PerformClick()
        ' If the click throws, these lines are skipped and the exception reaches the caller, which
        ' FailedInsertOrUpdateLeavesTheFormWorking relies on.
        timer.Dispose()
        Return text
    End Function

    <Fact>
    Sub OpensWithEachRowListed()
        Assert.Equal({"1,Somchai,1000", "2,Malee,250"}, Listed())
    End Sub

    <Fact>
    Sub Button1CopiesSelectedRowAndAddsItsSalary()
        ' TextBox4 keeps a running total: 1000 plus Malee's 250 gives 1250.
        form.TextBox4.Text = "1000"
        form.ListBox1.SelectedIndex = 1
        form.Button1.PerformClick()
        Assert.Equal({"2", "Malee", "250", "1250"}, {form.TextBox1.Text, form.TextBox2.Text, form.TextBox3.Text, form.TextBox4.Text})
        form.ListBox1.SelectedIndex = -1
        ' With no row selected, the click leaves every box as it was.
        form.Button1.PerformClick()
        Assert.Equal("1250", form.TextBox4.Text)
    End Sub

    <Fact>
    Sub Button2InsertsTheBoxesAsARow()
        form.TextBox1.Text = "3"
        form.TextBox2.Text = "Somsri"
        form.TextBox3.Text = "500"
        Assert.Equal("insert into tbthai values(?,?,?)", ClickThroughMessage(form.Button2))
        Assert.Equal({"1,Somchai,1000", "2,Malee,250", "3,Somsri,500"}, Listed())
    End Sub

    <Fact>
    Sub Button3DeletesTheRowOfTheFirstBox()
        form.TextBox1.Text = "1"
        form.Button3.PerformClick()
        Assert.Equal({"2,Malee,250"}, Listed())
    End Sub

    <Fact>
    Sub Button4ChangesNameAndSalaryOfTheRowOfTheFirstBox()
        form.TextBox1.Text = "2"
        form.TextBox2.Text = "Mali"
        form.TextBox3.Text = "300"
        form.Button4.PerformClick()
        Assert.Equal({"1,Somchai,1000", "2,Mali,300"}, Listed())
    End Sub

    <Fact>
    Sub FailedInsertOrUpdateLeavesTheFormWorking()
        form.TextBox1.Text = "1"
        form.TextBox2.Text = "Somsri"
        form.TextBox3.Text = "500"
        ' Id 1 already exists, so the insert fails, yet Button3 still deletes row 1 afterwards.
        Assert.ThrowsAny(Of Exception)(Function() ClickThroughMessage(form.Button2))
        form.Button3.PerformClick()
        Assert.Equal({"2,Malee,250"}, Listed())
        form.TextBox1.Text = "2"
        ' "many" is not a salary, so the update fails; row 2 can still be deleted, which leaves
        ' the table empty.
        form.TextBox3.Text = "many"
        Assert.ThrowsAny(Of Exception)(Sub() form.Button4.PerformClick())
        form.Button3.PerformClick()
        Assert.Empty(Listed())
    End Sub

    <Fact>
    Sub Button5ShowsEveryRow()
        ' Each row is followed by vbLf, including the last one.
        Assert.Equal("1,Somchai,1000" & vbLf & "2,Malee,250" & vbLf, ClickThroughMessage(form.Button5))
    End Sub

    Overrides Sub Dispose()
        ' The form is closed before the base class deletes the folder that holds the database.
        form.Close()
        MyBase.Dispose()
    End Sub
End Class
