' Handles keyboard and mouse input for two lookup grids and loads one stored record into the
' form's fields. In txtExerciseTitle and dgvExercises, F3 and F1 prepare and call accountDialog
' through late-bound CallByName. Enter or a double-click copies the first two cells of the
' selected row into txtExerciseId and txtExerciseTitle, hides the grid and moves focus to
' txtDebit. Events on txtModuleTitle reload and show dgvModules and pass loadListModule a filter
' built from the trimmed text. Aa0o fills the fields from the first returned row and keeps the
' type in loadedTransaction, which decides cmbTransactionType's position.
Partial Public Class TransactionForm
    Inherits Form

    ''' <summary>
    ''' Aa0o fills this from the loaded row; only its TransactionType is read here, to choose the
    ''' cmbTransactionType index.
    ''' </summary>
    Private loadedTransaction As TransactionInfo

    ''' <summary>
    ''' Each key is tested in its own If block, and a keystroke has one KeyCode, so at most one
    ''' branch runs. The F3 and F1 branches follow the same steps as those in dgvExercises_KeyDown.
    ''' </summary>
    Private Sub txtExerciseTitle_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        'Down arrow moves to the grid.
        If e.KeyCode = Keys.Down Then
            dgvExercises.Focus()
        End If

        If e.KeyCode = Keys.F3 Then
            ' Every member name in these CallByName calls comes from Eb30.d3Y5 and is resolved
            ' only at run time, so a renamed or missing member on accountDialog fails when the key
            ' is pressed, not at build time.
            CallByName(accountDialog, Eb30.d3Y5(Nothing, 439079189, 13, 5), CallType.Let, New Object())
            CallByName(accountDialog, Eb30.d3Y5(Nothing, 439079272, 1, 4), CallType.Method)

            ' The first element is read from accountDialog and the other four come from Eb30.d3Y5;
            ' the array itself goes to the call on Ⴍ, so its slots can be read again afterwards.
            Dim args As Object() = {CallByName(accountDialog, Eb30.d3Y5(Nothing, 439076984, 15, 3), CallType.Get), Eb30.d3Y5(Nothing, 439082644, 5, 7), Eb30.d3Y5(Nothing, 439079169, 9, 5), Eb30.d3Y5(Nothing, 439018850, 15, 4), Eb30.d3Y5(Nothing, 439019157, 11, 4)}
            CallByName(Ⴍ, Eb30.d3Y5(Nothing, 439079268, 8, 7), CallType.Method, args)
            ' args(0) is read after the call on Ⴍ and written back to accountDialog, so whatever
            ' sits in that slot then becomes the new value.
            CallByName(accountDialog, Eb30.d3Y5(Nothing, 439076987, 2, 0), CallType.Let, args(0))

            If accountDialog IsNot Nothing Then
                CallByName(accountDialog, Eb30.d3Y5(Nothing, 439082686, 7, 4), CallType.Method)
            End If

        End If

        'F1 opens the dialog for the selected row.
        If e.KeyCode = Keys.F1 Then

            ' With no selected row the branch returns before touching accountDialog.
            If Me.dgvExercises.SelectedRows.Count = 0 Then Return

            ' Column 0 is the same cell that Enter and double-click copy into txtExerciseId; CInt
            ' throws InvalidCastException when the cell holds DBNull or non-numeric text.
            Dim partnerId As Integer = CInt(Me.dgvExercises.SelectedRows(0).Cells(0).Value)

            CallByName(accountDialog, Eb30.d3Y5(Nothing, 439079184, 13, 0), CallType.Let, New Object())
            CallByName(accountDialog, Eb30.d3Y5(Nothing, 439079276, 8, 0), CallType.Method)
            CallByName(accountDialog, Eb30.d3Y5(Nothing, 439082625, 3, 4), CallType.Method, partnerId)

            If accountDialog IsNot Nothing Then
                CallByName(accountDialog, Eb30.d3Y5(Nothing, 439082684, 5, 6), CallType.Method)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies the clicked row into the form in the same way as Enter in the grid: column 0 to txtExerciseId
    ''' and column 1 to txtExerciseTitle.
    ''' </summary>
    Private Sub dgvExercises_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' Returns before clearing, so with no selection both text boxes keep their old values.
        If Me.dgvExercises.SelectedRows.Count = 0 Then Return
        Me.txtExerciseTitle.Clear()
        Me.txtExerciseId.Clear()

        ' The row comes from SelectedRows(0), not from e.RowIndex. CStr throws on a DBNull cell,
        ' which would leave both text boxes cleared and the grid still visible.
        Me.txtExerciseId.Text = CStr(Me.dgvExercises.SelectedRows(0).Cells(0).Value)
        Me.txtExerciseTitle.Text = CStr(Me.dgvExercises.SelectedRows(0).Cells(1).Value)

        ' The grid is hidden only after both values are copied, then focus moves on to txtDebit.
        dgvExercises.Visible = False
        txtDebit.Focus()

    End Sub

    ''' <summary>
    ''' Repeats the F3 and F1 handling of txtExerciseTitle_KeyDown and adds Enter to pick a row and
    ''' Backspace to return to the text box.
    ''' </summary>
    Private Sub dgvExercises_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        'Down arrow moves to the grid.
        If e.KeyCode = Keys.Down Then
            dgvExercises.Focus()
        End If

        If e.KeyCode = Keys.F3 Then
            CallByName(accountDialog, Eb30.d3Y5(Nothing, 439079192, 3, 8), CallType.Let, New Object())
            CallByName(accountDialog, Eb30.d3Y5(Nothing, 439079273, 7, 5), CallType.Method)

            Dim args As Object() = {CallByName(accountDialog, Eb30.d3Y5(Nothing, 439076987, 9, 0), CallType.Get), Eb30.d3Y5(Nothing, 439082644, 11, 7), Eb30.d3Y5(Nothing, 439079175, 9, 3), Eb30.d3Y5(Nothing, 439018862, 5, 8), Eb30.d3Y5(Nothing, 439019153, 7, 0)}
            CallByName(Ⴍ, Eb30.d3Y5(Nothing, 439079264, 3, 3), CallType.Method, args)
            CallByName(accountDialog, Eb30.d3Y5(Nothing, 439076991, 15, 4), CallType.Let, args(0))

            If accountDialog IsNot Nothing Then
                CallByName(accountDialog, Eb30.d3Y5(Nothing, 439082685, 9, 7), CallType.Method)
            End If
        End If

        If e.KeyCode = Keys.F1 Then

            ' This Return ends the whole handler, but the Enter and Backspace blocks below could
            ' not match an F1 keystroke anyway.
            If Me.dgvExercises.SelectedRows.Count = 0 Then Return

            Dim partnerId As Integer = CInt(Me.dgvExercises.SelectedRows(0).Cells(0).Value)

            CallByName(accountDialog, Eb30.d3Y5(Nothing, 439079189, 5, 5), CallType.Let, New Object())
            CallByName(accountDialog, Eb30.d3Y5(Nothing, 439079273, 12, 5), CallType.Method)
            CallByName(accountDialog, Eb30.d3Y5(Nothing, 439082628, 10, 1), CallType.Method, partnerId)

            If accountDialog IsNot Nothing Then
                CallByName(accountDialog, Eb30.d3Y5(Nothing, 439082681, 12, 3), CallType.Method)
            End If

        End If

        'Press enter to select the row.
        If e.KeyCode = Keys.Enter Then
            ' Same copy steps as dgvExercises_CellDoubleClick, so both ways of picking a row fill
            ' the form alike.
            If Me.dgvExercises.SelectedRows.Count = 0 Then Return
            Me.txtExerciseTitle.Clear()
            Me.txtExerciseId.Clear()

            Me.txtExerciseId.Text = CStr(Me.dgvExercises.SelectedRows(0).Cells(0).Value)
            Me.txtExerciseTitle.Text = CStr(Me.dgvExercises.SelectedRows(0).Cells(1).Value)

            dgvExercises.Visible = False
            txtDebit.Focus()

            ' Without this the grid would also handle Enter itself, which by default moves the
            ' current cell down one row.
            e.SuppressKeyPress = True
        End If

        ' Backspace sends focus back to txtExerciseTitle so the user can keep editing the search text.
        If e.KeyCode = Keys.Back Then
            Me.txtExerciseTitle.Focus()

        End If

    End Sub

    Private Sub txtModuleTitle_Enter(ByVal sender As Object, ByVal e As EventArgs)
        Call loadDgVModules()
        ' Brings dgvModules to the front so it draws above the other controls.
        dgvModules.BringToFront()
    End Sub

    Private Sub txtModuleTitle_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' loadDgVModules runs on every key release, arrows and Escape included, before the filter
        ' is applied.
        Call loadDgVModules()

        ' The trimmed text is compared with a value from Eb30.d3Y5; only when they differ is the
        ' grid shown and the filtered list loaded.
        If txtModuleTitle.Text.Trim <> Eb30.d3Y5(Nothing, 439019159, 0, 6) Then
            dgvModules.Visible = True
            ' Single quotes in the typed text are doubled before it goes between the two fixed
            ' pieces, so ab'c is sent as ab''c.
            loadListModule(Eb30.d3Y5(Nothing, 439082693, 9, 5) & txtModuleTitle.Text.Trim.Replace("'", "''") & Eb30.d3Y5(Nothing, 439082528, 1, 7))
        End If

        ' Checked after the search, so Escape hides dgvModules even when this same keystroke made it
        ' visible.
        If e.KeyCode = Keys.Escape Then dgvModules.Visible = False
    End Sub

    ''' <summary>
    ''' Runs for each character key, so one typed letter reloads the list here and again in
    ''' txtModuleTitle_KeyUp. Escape also raises KeyPress, which shows dgvModules just before KeyUp
    ''' hides it.
    ''' </summary>
    Private Sub txtModuleTitle_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Call loadDgVModules()
        dgvModules.BringToFront()
        dgvModules.Visible = True
    End Sub

    Private Sub SetupTransactionGrid()
        ' Setting ColumnCount creates columns 0 to 10; every index used below must stay in that
        ' range.
        dgvTransactions.ColumnCount = 11
        Me.dgvTransactions.Columns(0).Name = Eb30.d3Y5(Nothing, 439018862, 10, 8)
        ' Columns 0, 2 and 10 are hidden but still hold values for code that reads cells by index.
        ' The eight visible widths add up to 100+100+250+100+100+100+320+100 = 1170 pixels.
        Me.dgvTransactions.Columns(0).Visible = False
        Me.dgvTransactions.Columns(1).Name = Eb30.d3Y5(Nothing, 439082555, 1, 6)
        Me.dgvTransactions.Columns(1).Width = 100
        Me.dgvTransactions.Columns(2).Name = Eb30.d3Y5(Nothing, 439082549, 3, 1)
        Me.dgvTransactions.Columns(2).Visible = False
        Me.dgvTransactions.Columns(3).Name = Eb30.d3Y5(Nothing, 439082504, 13, 8)
        Me.dgvTransactions.Columns(3).Width = 100
        Me.dgvTransactions.Columns(4).Name = Eb30.d3Y5(Nothing, 439079323, 5, 7)
        Me.dgvTransactions.Columns(4).Width = 250
        Me.dgvTransactions.Columns(5).Name = Eb30.d3Y5(Nothing, 439021038, 14, 6)
        Me.dgvTransactions.Columns(5).Width = 100
        Me.dgvTransactions.Columns(6).Name = Eb30.d3Y5(Nothing, 439082518, 11, 4)
        Me.dgvTransactions.Columns(6).Width = 100
        Me.dgvTransactions.Columns(7).Name = Eb30.d3Y5(Nothing, 438999107, 10, 6)
        Me.dgvTransactions.Columns(7).Width = 100
        Me.dgvTransactions.Columns(8).Name = Eb30.d3Y5(Nothing, 439082601, 8, 0)
        Me.dgvTransactions.Columns(8).Width = 320
        Me.dgvTransactions.Columns(9).Name = Eb30.d3Y5(Nothing, 439082593, 2, 3)
        Me.dgvTransactions.Columns(9).Width = 100
        Me.dgvTransactions.Columns(10).Name = Eb30.d3Y5(Nothing, 439082617, 9, 6)
        Me.dgvTransactions.Columns(10).Visible = False
    End Sub

    ''' <summary>
    ''' Loads the record for id into the form. btnDelete and the coral btnSave label are set even when no
    ''' row comes back.
    ''' </summary>
    Public Sub Aa0o(ByVal id As Integer)

        ' These three settings run before the query, so they apply whether or not a row is found.
        btnDelete.Visible = True
        btnSave.BackColor = Color.Coral
        btnSave.Text = Eb30.d3Y5(Nothing, 439082568, 4, 5)

        ' Reads a state from a member of Ⴍ and compares it with ConnectionState.Open; only on a
        ' match is the extra method on Ⴍ called before the next step.
        If CallByName(CallByName(Ⴍ, Eb30.d3Y5(Nothing, 439082561, 4, 6), CallType.Get), Eb30.d3Y5(Nothing, 439082576, 1, 7), CallType.Get) = ConnectionState.Open Then
            CallByName(Ⴍ, Eb30.d3Y5(Nothing, 439082920, 13, 7), CallType.Method)
        End If
        CallByName(CallByName(Ⴍ, Eb30.d3Y5(Nothing, 439082898, id, 6), CallType.Get), Eb30.d3Y5(Nothing, 439082989, 10, 7), CallType.Method)

        ' Held as Object, so the fill call below is late bound through CallByName.
        Dim adapter As Object = New Npgsql.NpgsqlDataAdapter()
        Dim ds As New DataSet

        ' The DataSet and a name from Eb30.d3Y5 go in as one argument array, and ds is taken back
        ' from fillArgs(0) after the call.
        Dim fillArgs As Object() = {ds, Eb30.d3Y5(Nothing, 439083002, id, 0)}
        CallByName(adapter, Eb30.d3Y5(Nothing, 439018387, 4, 6), CallType.Method, fillArgs)
        ds = CType(fillArgs(0), DataSet)

        ' Only Rows(0) is read, so when several rows come back the rest are ignored.
        If ds.Tables(Eb30.d3Y5(Nothing, 439083003, 0, 1)).Rows.Count > 0 Then

            ' ToString on a DBNull field gives an empty string, so a null column blanks its text
            ' box instead of failing.
            txtVoucherNo.Text = ds.Tables(Eb30.d3Y5(Nothing, 439083002, 1, 0)).Rows(0)(Eb30.d3Y5(Nothing, 439018855, 5, 1)).ToString
            Ce3r.Text = ds.Tables(Eb30.d3Y5(Nothing, 439083001, id, 3)).Rows(0)(Eb30.d3Y5(Nothing, 439082998, 6, 8)).ToString
            txtDate.Text = Format(ds.Tables(Eb30.d3Y5(Nothing, 439083001, 15, 3)).Rows(0)(Eb30.d3Y5(Nothing, 439082999, id, 0)), Eb30.d3Y5(Nothing, 439018330, id, 7))
            txtExerciseId.Text = ds.Tables(Eb30.d3Y5(Nothing, 439083007, id, 5)).Rows(0)(Eb30.d3Y5(Nothing, 439082945, 11, 2)).ToString
            txtExerciseTitle.Text = ds.Tables(Eb30.d3Y5(Nothing, 439083004, 8, 6)).Rows(0)(Eb30.d3Y5(Nothing, 439079349, id, 0)).ToString
            Ep1c.Text = ds.Tables(Eb30.d3Y5(Nothing, 439083001, 1, 3)).Rows(0)(Eb30.d3Y5(Nothing, 439082970, id, 5)).ToString
            txtModuleTitle.Text = ds.Tables(Eb30.d3Y5(Nothing, 439083000, 14, 2)).Rows(0)(Eb30.d3Y5(Nothing, 439082794, 3, 0)).ToString
            ' Stored in loadedTransaction so the tier check below can map it to a list position.
            loadedTransaction.TransactionType = ds.Tables(Eb30.d3Y5(Nothing, 439083006, 5, 4)).Rows(0)(Eb30.d3Y5(Nothing, 439082785, 5, 6)).ToString
            txtDebit.Text = ds.Tables(Eb30.d3Y5(Nothing, 439083000, id, 2)).Rows(0)(Eb30.d3Y5(Nothing, 439082805, id, 6)).ToString
            txtCredit.Text = ds.Tables(Eb30.d3Y5(Nothing, 439083002, id, 0)).Rows(0)(Eb30.d3Y5(Nothing, 439082780, 4, 0)).ToString
            txtBalance.Text = ds.Tables(Eb30.d3Y5(Nothing, 439083004, id, 6)).Rows(0)(Eb30.d3Y5(Nothing, 439082858, id, 1)).ToString
            Kf5y7BL.Text = ds.Tables(Eb30.d3Y5(Nothing, 439083006, id, 4)).Rows(0)(Eb30.d3Y5(Nothing, 439082603, id, 2)).ToString
            n1K2MgH.Text = ds.Tables(Eb30.d3Y5(Nothing, 439083004, id, 6)).Rows(0)(Eb30.d3Y5(Nothing, 439082869, 3, 6)).ToString

            ' A match with a fixed value from Eb30.d3Y5 sets a fixed arrival text; any other value
            ' must pass CDate, which throws on DBNull or text that is not a date.
            If ds.Tables(Eb30.d3Y5(Nothing, 439083000, id, 2)).Rows(0)(Eb30.d3Y5(Nothing, 439082830, id, 0)) = Eb30.d3Y5(Nothing, 439082839, 2, 2) Then
                txtArrivalDate.Text = Eb30.d3Y5(Nothing, 439019154, 4, 3)
            Else
                txtArrivalDate.Text = Format(CDate(ds.Tables(Eb30.d3Y5(Nothing, 439083003, id, 1)).Rows(0)(Eb30.d3Y5(Nothing, 439082826, id, 4))), Eb30.d3Y5(Nothing, 439018335, 5, 2))
            End If

            ' Six known values map to positions 0 to 5, so the item order in cmbTransactionType must match.
            ' Any other value leaves the previous selection as it was.
            If loadedTransaction.TransactionType = Eb30.d3Y5(Nothing, 439082154, 1, 4) Then
                ' Setting SelectedIndex raises SelectedIndexChanged when the position changes, so
                ' any handler on cmbTransactionType runs while the form is being filled.
                cmbTransactionType.SelectedIndex = 0
            ElseIf loadedTransaction.TransactionType = Eb30.d3Y5(Nothing, 439082165, 11, 8) Then
                cmbTransactionType.SelectedIndex = 1
            ElseIf loadedTransaction.TransactionType = Eb30.d3Y5(Nothing, 439018315, 2, 6) Then
                cmbTransactionType.SelectedIndex = 2
            ElseIf loadedTransaction.TransactionType = Eb30.d3Y5(Nothing, 439082122, id, 1) Then
                cmbTransactionType.SelectedIndex = 3
            ElseIf loadedTransaction.TransactionType = Eb30.d3Y5(Nothing, 439082140, 6, 6) Then
                cmbTransactionType.SelectedIndex = 4
            ElseIf loadedTransaction.TransactionType = Eb30.d3Y5(Nothing, 439082216, 0, 7) Then
                cmbTransactionType.SelectedIndex = 5
            End If
        End If

    End Sub
End Class
