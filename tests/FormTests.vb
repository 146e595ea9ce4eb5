<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives frmMain as a user does, against the MariaDB that .ci/run starts, on a database of
''' the tests' own. Every window that opens besides the form is recorded in shown and answered
''' from answers (OK when it is empty).
''' </summary>
Public Class FormTests
    Implements IDisposable
    ''' <summary>
    ''' Both the setup connection in Sql and the form's login fields in New use these credentials,
    ''' so the fixture and the form reach the server as the same account.
    ''' </summary>
    Const User As String = "tester", Password As String = "tester-pw"
    ''' <summary>
    ''' Db is dropped and rebuilt for every test. Open, Pick calls and FirstName all name it, so a
    ''' test never depends on another test's edits.
    ''' </summary>
    Const Db As String = "mysql_tests"
    Private ReadOnly form As New frmMain
    ''' <summary>
    ''' Holds one entry per extra window, in the order the windows appeared. A message box is
    ''' entered as "Type Buttons: text", for example "Information OK: …"; any other window is
    ''' entered by its title.
    ''' </summary>
    Private ReadOnly shown As New List(Of String)
    ''' <summary>
    ''' Each extra window takes the next answer from this queue. With Cancel and then Yes queued,
    ''' the first prompt gets Cancel and the second gets Yes.
    ''' </summary>
    Private ReadOnly answers As New Queue(Of DialogResult)
    ''' <summary>
    ''' A Windows Forms timer ticks through the message loop. It therefore also fires inside the
    ''' loop of a modal message box, and that is how Answer closes dialogs while a call such as
    ''' PerformClick is still blocked.
    ''' </summary>
    Private WithEvents timer As New Windows.Forms.Timer With {.Interval = 20}

    Public Sub New()
        ' The statements run in order. Dropping first lets a rerun start clean. The doubled
        ' backtick creates a table whose name is odd`name.
        Sql("DROP DATABASE IF EXISTS " & Db, "DROP DATABASE IF EXISTS mysql_tests_empty",
            "CREATE DATABASE " & Db, "CREATE DATABASE mysql_tests_empty",
            "CREATE TABLE " & Db & ".items (id INT PRIMARY KEY, name VARCHAR(20))",
            "INSERT INTO " & Db & ".items VALUES (1, 'one'), (2, 'two'), (3, 'three')",
            "CREATE TABLE " & Db & ".no_rows (id INT PRIMARY KEY)",
            "CREATE TABLE " & Db & ".`odd``name` (id INT PRIMARY KEY)",
            "INSERT INTO " & Db & ".`odd``name` VALUES (7)")
        ' Posted work reaches this thread only while messages are pumped, by Application.DoEvents
        ' in Act or by a dialog's modal loop.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        ' The form is shown before its fields are filled, so the later Focused assertions test a
        ' visible form.
        form.Show()
        form.cbbxAddress.Text = "localhost"
        form.cbbxUser.Text = User
        form.txtPass.Text = Password
        timer.Start()
    End Sub

    ''' <summary>
    ''' The timer is disposed first, so no tick can run against a disposed form.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>
    ''' The connection string names no database, so every statement names its database.
    ''' ExecuteScalar gives the first column of the first row, and the function returns that value
    ''' for the last statement only.
    ''' </summary>
    Private Shared Function Sql(ParamArray commands As String()) As Object
        Using conn As New MySqlConnection("server=localhost;user id=" & User & ";password=" & Password)
            conn.Open()
            Dim last As Object = Nothing
            For Each statement In commands
                last = New MySqlCommand(statement, conn).ExecuteScalar()
            Next
            Return last
        End Using
    End Function

    Private Sub Answer(sender As Object, e As EventArgs) Handles timer.Tick
        For Each window As Form In Application.OpenForms
            If window IsNot form Then
                ' Reads a private instance field of the window by reflection. The ?. returns
                ' Nothing when the window's type has no such field, so a window that is not a
                ' message box falls back to its title.
                Dim field = Function(name As String) window.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(window)
                Dim text = field("msgbox_text")
                ' A window of another thread can crash Mono's message loop, so it is marked.
                Dim mark = If(window.InvokeRequired, "Off the UI thread: ", "")
                shown.Add(mark & If(text Is Nothing, window.Text, field("alert_type").ToString & " " & field("msgbox_buttons").ToString & ": " & text))
                ' Setting DialogResult before Close makes the modal loop return that value to the
                ' form's code.
                window.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
                window.Close()
                ' Only one window is handled per tick; a window that appears after it is handled
                ' on a later tick.
                Exit For
            End If
        Next
    End Sub

    ''' <summary>Runs a user's action and waits for the query that it starts to end.</summary>
    Private Sub Act(action As Action)
        ' The action must show pbarLoad for the wait to happen. If the action never starts a
        ' query, the loop ends at once.
        action()
        Dim until = Date.Now.AddSeconds(30)
        While form.pbarLoad.Visible
            Assert.True(Date.Now < until, "the query did not end")
            ' Pumping messages lets queries finish and lets timer ticks answer dialogs that come
            ' up while the query runs.
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    Private Shared Sub Raise(control As Control, handler As String, e As EventArgs)
        ' The On… methods are protected, so they are invoked by reflection. The call still
        ' dispatches to any override the control has.
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    Private Sub Pick(list As ListBox, item As String)
        ' FindStringExact returns -1 when the text is absent, and -1 leaves nothing selected.
        list.SelectedIndex = list.FindStringExact(item)
        Act(Sub() Raise(list, "OnDoubleClick", EventArgs.Empty))
    End Sub

    Private Sub Open(table As String)
        ' Each step waits through Act for its query, so the next list is filled before it is used.
        Act(AddressOf form.btnLoadDB.PerformClick)
        Pick(form.lstDB, Db)
        Pick(form.lstTables, table)
    End Sub

    Private Sub EditFirstName(value As String)
        ' Column 1, row 0 is the name of the row with id 1.
        form.tblMain.CurrentCell = form.tblMain(1, 0)
        form.tblMain.BeginEdit(False)
        ' The text is set in the editing control, so the value takes the same commit path as a
        ' typed edit.
        form.tblMain.EditingControl.Text = value
        form.tblMain.EndEdit()
    End Sub

    <Fact>
    Public Sub Start_OpensTheMainWindow()
        ' Runs the program's entry point. Its window is not the fixture's form, so Answer records
        ' it by title and closes it.
        GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, Nothing)
        Assert.Equal({"גישה למסדי MySQL"}, shown)
    End Sub

    <Fact>
    Public Sub LoadDatabases_ListsTheServersDatabases()
        Act(AddressOf form.btnLoadDB.PerformClick)
        Assert.NotEqual(-1, form.lstDB.FindStringExact(Db))
        Assert.Empty(shown)
    End Sub

    <Fact>
    Public Sub DoubleClickDatabase_ListsItsTables()
        Act(AddressOf form.btnLoadDB.PerformClick)
        Pick(form.lstDB, Db)
        ' The table list holds DataRowView items, and column 0 holds each table's name. The name
        ' odd`name is listed unquoted.
        Assert.Equal({"items", "no_rows", "odd`name"}, form.lstTables.Items.Cast(Of DataRowView).Select(Function(row) row(0).ToString))
    End Sub

    <Fact>
    Public Sub EnterOnTable_OpensItsRows()
        Act(AddressOf form.btnLoadDB.PerformClick)
        Pick(form.lstDB, Db)
        ' Index 0 is items, the first table in the listed order.
        form.lstTables.SelectedIndex = 0
        Act(Sub() Raise(form.lstTables, "OnKeyDown", New KeyEventArgs(Keys.Enter)))
        Assert.Equal("SELECT * FROM `items`;", form.cbbxManual.Text)
        Assert.Equal("three", form.tblMain(1, 2).Value)
        ' Three rows and two columns of items give this summary.
        Assert.Equal("סה""כ: 3 שורות, 2 עמודות", form.lblSum.Text)
        Assert.Empty(shown)
    End Sub

    <Fact>
    Public Sub EnterOnQuery_RunsItAndKeepsIt()
        form.cbbxManual.Text = "SELECT 42 AS answer"
        Act(Sub() Raise(form.cbbxManual, "OnKeyDown", New KeyEventArgs(Keys.Enter)))
        ' MariaDB returns an integer literal as BIGINT, so the value is a Long.
        Assert.Equal(42L, form.tblMain(0, 0).Value)
        Assert.Equal({"SELECT 42 AS answer"}, form.cbbxManual.Items.Cast(Of String))
        Assert.Empty(shown)
    End Sub

    <Fact>
    Public Sub UpdateButton_SavesEditsAfterAsking()
        Open("items")
        EditFirstName("uno")
        form.btnUpdate.PerformClick()
        ' PerformClick is not wrapped in Act. The confirmation is answered with the default OK,
        ' and the success notice follows.
        Assert.Equal({"Question OKCancel: האם אתם בטוחים שברצונכם לשנות את הנתונים בשרת?", "Information OK: השינויים עודכנו בשרת!"}, shown)
        Assert.Equal("uno", FirstName())
        ' A cell still being edited is saved too.
        form.tblMain.BeginEdit(False)
        form.tblMain.EditingControl.Text = "eins"
        form.btnUpdate.PerformClick()
        Assert.Equal(4, shown.Count)
        Assert.Equal("eins", FirstName())
    End Sub

    <Fact>
    Public Sub ClosingWithEdits_AsksAndSavesOnYes()
        Open("items")
        EditFirstName("uno")
        answers.Enqueue(DialogResult.Cancel)
        form.Close()
        ' Answering Cancel leaves the form open.
        Assert.True(form.Visible)
        answers.Enqueue(DialogResult.Yes)
        form.Close()
        Assert.False(form.Visible)
        Assert.Equal(2, shown.Count)
        Assert.Equal("Question YesNoCancel: האם לעדכן בשרת את השינויים כפי שבוצעו בטבלה?", shown(0))
        Assert.Equal("uno", FirstName())
    End Sub

    <Fact>
    Public Sub Enter_KeepsEntriesLatestFirstOnceAndMovesOn()
        ' The list changes from [first] to [localhost, first] to [first, localhost]: the latest
        ' entry goes first and a repeated entry is not added twice.
        For Each address In {"first", "localhost", "first"}
            form.cbbxAddress.Text = address
            Raise(form.cbbxAddress, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Next
        Assert.Equal({"first", "localhost"}, form.cbbxAddress.Items.Cast(Of String))
        Assert.True(form.cbbxUser.Focused)
        Raise(form.txtPass, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.True(form.btnLoadDB.Focused)
    End Sub

    <Fact>
    Public Sub LoadDatabases_RefusesAnEmptyFieldAndAWrongPassword()
        ' An empty field is refused before any connection, so no Act is needed. The wrong password
        ' does reach the server.
        form.txtPass.Text = ""
        form.btnLoadDB.PerformClick()
        form.txtPass.Text = "wrong"
        Act(AddressOf form.btnLoadDB.PerformClick)
        Assert.Equal(2, shown.Count)
        Assert.Equal("Error OK: יש להזין ערך בשדה: " & vbCrLf & """סיסמה""", shown(0))
        Assert.StartsWith("Error OK: התקלה הבאה אירעה בעת נסיון החיבור:", shown(1))
        Assert.Equal(0, form.lstDB.Items.Count)
    End Sub

    <Fact>
    Public Sub DoubleClickDatabase_ReportsNoSelectionAndNoTables()
        ' Before any load, the database list is empty, so the double-click finds no selection.
        Act(Sub() Raise(form.lstDB, "OnDoubleClick", EventArgs.Empty))
        Act(AddressOf form.btnLoadDB.PerformClick)
        Pick(form.lstDB, "mysql_tests_empty")
        Assert.Equal({"Error OK: לא נבחר מסד נתונים!", "Information OK: לא קיימות טבלאות במסד זה."}, shown)
    End Sub

    <Fact>
    Public Sub OpenTable_QuotesBackticksAndReportsNoRows()
        Open("odd`name")
        ' The backtick inside the name is doubled in the generated query.
        Assert.Equal("SELECT * FROM `odd``name`;", form.cbbxManual.Text)
        ' id is an INT column, so the cell holds an Integer.
        Assert.Equal(7, form.tblMain(0, 0).Value)
        Pick(form.lstTables, "no_rows")
        Assert.Equal({"Information OK: לא קיימים נתונים בטבלה זו."}, shown)
    End Sub

    <Fact>
    Public Sub Query_RefusesEmptyAndReportsBadSql()
        ' The query field is still empty at this point.
        Act(AddressOf form.btnManual.PerformClick)
        form.cbbxManual.Text = "SELEKT"
        Act(AddressOf form.btnManual.PerformClick)
        Assert.Equal(2, shown.Count)
        Assert.Equal("Error OK: לא הוקלדה שאילתא לביצוע!", shown(0))
        Assert.StartsWith("Error OK: התקלה הבאה אירעה בעת נסיון החיבור:", shown(1))
    End Sub

    <Fact>
    Public Sub UpdateButton_WritesNothingWithoutChangesOrOnCancel()
        Open("items")
        ' With no edits, the form shows only a notice and asks nothing.
        form.btnUpdate.PerformClick()
        EditFirstName("uno")
        answers.Enqueue(DialogResult.Cancel)
        form.btnUpdate.PerformClick()
        Assert.Equal({"Information OK: לא בוצע כל שינוי!", "Question OKCancel: האם אתם בטוחים שברצונכם לשנות את הנתונים בשרת?"}, shown)
        Assert.Equal("one", FirstName())
    End Sub

    <Fact>
    Public Sub UpdateButton_ReportsAFailedUpdate()
        ' The grid holds a computed result, not a table's rows, so saving the edit fails; shown(0)
        ' is the confirmation, answered OK.
        form.cbbxManual.Text = "SELECT 1 AS id, 'x' AS name"
        Act(AddressOf form.btnManual.PerformClick)
        EditFirstName("y")
        form.btnUpdate.PerformClick()
        Assert.Equal(2, shown.Count)
        Assert.StartsWith("Error OK: התקלה הבאה אירעה בעת נסיון העדכון:", shown(1))
    End Sub

    <Fact>
    Public Sub NewQueryWithEdits_StaysOnCancelAndDropsThemOnNo()
        Open("items")
        EditFirstName("uno")
        answers.Enqueue(DialogResult.Cancel)
        ' The Cancel answer keeps the edited grid.
        Act(AddressOf form.btnManual.PerformClick)
        Assert.Equal("uno", form.tblMain(1, 0).Value)
        answers.Enqueue(DialogResult.No)
        ' The No answer drops the edits and reruns the query left in cbbxManual by Open.
        Act(AddressOf form.btnManual.PerformClick)
        Assert.Equal("one", form.tblMain(1, 0).Value)
        Assert.Equal("one", FirstName())
        Assert.Equal(2, shown.Count)
    End Sub

    ''' <summary>
    ''' Reads through its own connection, so it sees only what the form has committed to the server.
    ''' </summary>
    Private Shared Function FirstName() As Object
        Return Sql("SELECT name FROM " & Db & ".items WHERE id = 1")
    End Function
End Class
