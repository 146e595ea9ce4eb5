' Lets a user connect to a MySQL server, list its databases and tables, run a typed query, edit
' the result grid and write the edits back. Each query goes through three steps. BeforeQuery
' checks the inputs and pending edits, clears the view, builds the connection string and shows the
' progress bar. query runs on a worker thread and fills the shared result DataSet through the
' shared dataAdapter. AfterQuery runs back on the UI thread, hides the bar and binds the first
' table. The two fields link a load to a later UpdateDB, and checkChanges guards every step that
' would discard result.
Imports MySql.Data.MySqlClient
Public Class frmMain
    ''' <summary>
    ''' Replaced on each query, and the command builder made in query gives it the update commands
    ''' that UpdateDB needs.
    ''' </summary>
    Private dataAdapter As MySqlDataAdapter
    ''' <summary>
    ''' Nothing before any query and after a failed one, so checkChanges tests for Nothing before
    ''' asking about edits.
    ''' </summary>
    Private result As DataSet
    ''' <summary>
    ''' Enter moves the typed text to the top of the box's list and removes any earlier copy, so
    ''' each entry appears once. For example, items {a, b} with b typed become {b, a}.
    ''' </summary>
    Private Sub CBoxes_SaveItems(sender As ComboBox, e As KeyEventArgs) Handles cbbxAddress.KeyDown, cbbxManual.KeyDown, cbbxUser.KeyDown
        If e.KeyCode = Keys.Enter Then
            If sender.Text = "" Then
                Exit Sub
            End If
            Dim entry As String = sender.Text
            If sender.Items.Contains(entry) Then
                sender.Items.Remove(entry)
            End If
            sender.Items.Insert(0, entry)
            sender.SelectedIndex = 0
            ' The manual query box runs its query at once, while the other boxes only pass focus
            ' onward.
            If sender.Name = "cbbxManual" Then
                BtnManual_Click(sender, Nothing)
            Else
                Me.SelectNextControl(sender, True, True, True, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter does the same as a double-click, so the keyboard can lead from the password to the
    ''' database list to the table list.
    ''' </summary>
    Private Sub LstBoxes_KeyDown(sender As Object, e As KeyEventArgs) Handles lstDB.KeyDown, lstTables.KeyDown, txtPass.KeyDown
        If e.KeyCode = Keys.Enter Then
            If sender Is txtPass Then
                Me.SelectNextControl(sender, True, True, True, True)
            ElseIf sender Is lstDB Then
                LstDB_DoubleClick(sender, Nothing)
            ElseIf sender Is lstTables Then
                lstTables_DoubleClick(sender, Nothing)
            End If
        End If
    End Sub
    Private Sub lstTables_DoubleClick(sender As Object, e As EventArgs) Handles lstTables.DoubleClick
        ' Stops while a query runs, when no database or table is selected, or when the user
        ' cancels the pending-edits prompt.
        If pbarLoad.Visible OrElse lstDB.SelectedIndex = -1 OrElse lstTables.SelectedIndex = -1 OrElse Not checkChanges() Then
            Exit Sub
        End If
        ' Backticks in the name are doubled so the name stays quoted: a`b becomes `a``b`. The
        ' query then runs through the manual path and stays visible in the query box.
        cbbxManual.Text = "SELECT * FROM `" & lstTables.SelectedValue.ToString.Replace("`", "``") & "`;"
        BtnManual_Click(sender, e)
    End Sub
    Private Sub CellChange(sender As Object, e As EventArgs) Handles tblMain.CellEndEdit
        ' Ending the row's edit puts the changed cell into the DataSet, where GetChanges sees it.
        tblMain.BindingContext(tblMain.DataSource).EndCurrentEdit()
    End Sub
    Private Sub BtnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        ' This commits a cell still being edited so its value reaches the DataSet before the check.
        tblMain.EndEdit()
        ' The grid's new-row line counts as one row, so a RowCount under 2 means no data rows.
        If tblMain.RowCount < 2 OrElse result.GetChanges() Is Nothing Then
            If MsgBox("לא בוצע כל שינוי!", הודעה) Then
                Exit Sub
            End If
        End If
        ' False tells UpdateDB that no confirmation was asked yet.
        If UpdateDB(False) Then
            MsgBox("השינויים עודכנו בשרת!", הודעה)
        End If

    End Sub
    ''' <summary>
    ''' Closing is cancelled when the user cancels the prompt or the save fails.
    ''' </summary>
    Private Sub חלון_ראשי_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not checkChanges() Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Returns the connection string, or an empty string that tells the callers to stop.
    ''' </summary>
    Private Function BeforeQuery() As String
        ' The progress bar shows while a query runs; a second one would overwrite its result.
        If pbarLoad.Visible OrElse Not checkChanges() Then
            Return ""
        End If
        ' Every non-label control in the server group must be filled, and the warning names the
        ' empty one by its Tag.
        For Each ctrl In grpServer.Controls
            If Not TypeOf ctrl Is Label Then
                If ctrl.Text = "" Then
                    If MsgBox("יש להזין ערך בשדה: " & vbCrLf & גרשיים & ctrl.Tag & גרשיים, תקלה) Then
                        Return ""
                    End If
                End If
            End If
        Next

        ' Clearing happens only after checkChanges, so pending edits are saved or dropped before
        ' result is lost.
        result = Nothing
        lblSum.Text = "סה" & גרשיים & "כ: 0 שורות, 0 עמודות"
        tblMain.DataSource = Nothing
        Dim connString As String = "server=" & cbbxAddress.Text & ";user id=" & cbbxUser.Text & ";password=" & txtPass.Text
        ' The database is optional, so SHOW DATABASES can run before any database is chosen.
        If lstDB.SelectedIndex <> -1 Then
            connString &= ";database=" & lstDB.SelectedValue.ToString
        End If
        connString &= ";Character Set=utf8"
        ' The bar is hidden again by AfterQuery or by the callers' early exits.
        pbarLoad.Visible = True
        Return connString
    End Function
    ''' <summary>
    ''' Runs on a worker thread through Task.Run and returns False only after an error. A statement
    ''' that returns no rows leaves result with no tables.
    ''' </summary>
    Private Function query(connString As String, queryString As String) As Boolean
        Dim sqlConnection As MySqlConnection = New MySqlConnection()
        sqlConnection.ConnectionString = connString
        Dim cmd As MySqlCommand = New MySqlCommand
        dataAdapter = New MySqlDataAdapter
        result = New DataSet

        Try
            sqlConnection.Open()
            cmd.Connection = sqlConnection
            cmd.CommandText = queryString
            dataAdapter.SelectCommand = cmd
            dataAdapter.Fill(result)
            ' The builder derives insert, update and delete commands from the select for
            ' dataAdapter.Update.
            Dim comBuild As MySqlCommandBuilder = New MySqlCommandBuilder(dataAdapter)
            sqlConnection.Close()
        Catch ex As Exception
            result = Nothing
            sqlConnection.Close()
            ' query runs off the UI thread, so the message box is shown on the UI thread through
            ' Invoke; a second thread with its own windows can crash Mono's message loop.
            If Invoke(Function() MsgBox("התקלה הבאה אירעה בעת נסיון החיבור:" & vbCrLf & vbCrLf & ex.Message, תקלה)) Then
                Return False
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' received is late bound and is either the grid or a list box. column names the field that a
    ''' list shows and returns.
    ''' </summary>
    Private Function AfterQuery(success As Boolean, emptyMessage As String, received As Object, column As String) As Boolean
        pbarLoad.Visible = False
        If Not success Then
            Return False
        End If
        ' Any empty case returns False after the message. The bar is already hidden.
        If result Is Nothing OrElse result.Tables.Count = 0 OrElse result.Tables(0).Rows.Count = 0 Then
            If MsgBox(emptyMessage, הודעה) Then
                Return False
            End If
        End If
        received.DataSource = result.Tables(0)
        If TypeOf received Is DataGridView Then
            ' Subtracting one leaves out the new-row line: 10 data rows give a RowCount of 11 and
            ' show as 10.
            lblSum.Text = "סה" & גרשיים & "כ: " & (received.RowCount - 1) & " שורות, " & received.ColumnCount & " עמודות"
        Else
            received.DisplayMember = column
            received.ValueMember = column
        End If
        received.Select()
        Return True
    End Function
    ''' <summary>
    ''' afterMSG is True when checkChanges has already asked, so the user is not asked twice.
    ''' </summary>
    Private Function UpdateDB(afterMSG As Boolean) As Boolean
        If Not afterMSG Then
            If MsgBox("האם אתם בטוחים שברצונכם לשנות את הנתונים בשרת?", שאלה + vbOKCancel + vbDefaultButton2) <> MsgBoxResult.Ok Then
                Return False
            End If
        End If
        Try
            ' Saves through the adapter from the last query, so the edits go back to the statement
            ' that loaded them.
            dataAdapter.Update(result)
        Catch ex As Exception
            If MsgBox("התקלה הבאה אירעה בעת נסיון העדכון:" & vbCrLf & vbCrLf & ex.Message, תקלה) Then
                Return False
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns False only on Cancel or a failed save, and callers abort on False. Answering No drops
    ''' the pending edits and lets the caller go on.
    ''' </summary>
    Private Function checkChanges() As Boolean
        If Not result Is Nothing AndAlso result.GetChanges() IsNot Nothing Then
            Select Case MsgBox("האם לעדכן בשרת את השינויים כפי שבוצעו בטבלה?", שאלה + vbYesNoCancel + vbDefaultButton3)
                Case MsgBoxResult.Cancel
                    Return False
                Case MsgBoxResult.No
                    ' Dropping the edits here keeps a caller that checks again from asking twice.
                    result.RejectChanges()
                Case MsgBoxResult.Yes
                    If Not UpdateDB(True) Then
                        Return False
                    End If
            End Select
        End If
        Return True
    End Function
    Private Async Sub BtnLoadDB_Click(sender As Object, e As EventArgs) Handles btnLoadDB.Click
        Dim connString As String = BeforeQuery()
        If connString = "" Then
            Exit Sub
        End If
        ' The table list belongs to the previous database list, so both are cleared.
        lstDB.DataSource = Nothing
        lstTables.DataSource = Nothing
        Dim success As Boolean = Await Task.Run(Function() query(connString, "SHOW DATABASES;"))
        AfterQuery(success, "לא קיימים מסדי נתונים!", lstDB, "Database")
    End Sub
    Private Async Sub LstDB_DoubleClick(sender As Object, e As EventArgs) Handles lstDB.DoubleClick
        Dim connString As String = BeforeQuery()
        If connString = "" Then
            Exit Sub
        End If
        If (lstDB.SelectedIndex = -1) Then
            ' BeforeQuery already showed the bar, so it must be hidden before leaving.
            pbarLoad.Visible = False
            If MsgBox("לא נבחר מסד נתונים!", תקלה) Then
                Exit Sub
            End If
        End If
        Dim success As Boolean = Await Task.Run(Function() query(connString, "SHOW TABLES;"))
        ' SHOW TABLES names its column Tables_in_ followed by the database, such as
        ' Tables_in_shop, and that column becomes the list's display and value member.
        AfterQuery(success, "לא קיימות טבלאות במסד זה.", lstTables, "Tables_in_" & lstDB.SelectedValue.ToString)
    End Sub
    Private Async Sub BtnManual_Click(sender As Object, e As EventArgs) Handles btnManual.Click
        Dim connString As String = BeforeQuery()
        If connString = "" Then
            Exit Sub
        End If
        If cbbxManual.Text = "" Then
            ' An empty query box also hides the bar that BeforeQuery showed.
            pbarLoad.Visible = False
            If MsgBox("לא הוקלדה שאילתא לביצוע!", תקלה) Then
                Exit Sub
            End If
        End If

        ' The text is copied before Task.Run so the worker thread does not read the control.
        Dim queryStr As String = cbbxManual.Text
        Dim success As Boolean = Await Task.Run(Function() query(connString, queryStr))
        AfterQuery(success, "לא קיימים נתונים בטבלה זו.", tblMain, "")
    End Sub
End Class
