' A borderless form that opens with today's date in two boxes, shows a counter one above the
' highest value stored in ÁrvoreDoPrograma, and offers database pick lists of modules and
' exercises. Each list grid gets its columns once, then its rows are rebuilt from a DataTable,
' with the record id kept in a hidden first column. Picking a module by double-click or Enter
' copies that id and title into text boxes and hides the grid. Database and Record are late-bound
' objects set from outside, and Database must be assigned before Load because Load calls
' RepeatValue.
Partial Public Class TransactionForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtExercise As TextBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents txtModuleId As TextBox
    Friend WithEvents txtCounter As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents ÍnicioToolStripMenuItem As TextBox
    Friend WithEvents btnAdd As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents pnlRegFormularios As Panel
    Friend WithEvents pctUserLogo As PictureBox
    Friend WithEvents pctCurrentPage As PictureBox
    Friend WithEvents btnEdit As Button
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label

    ''' <summary>
    ''' Last maximum read by RepeatValue; each call overwrites it.
    ''' </summary>
    Private kCounterLn As Object

    Public Property Database As Object

    Public Property Record As Object

    ''' <summary>
    ''' Fires for keys pressed while a child control has focus only when the form's KeyPreview is
    ''' on.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Top = 0
        Me.Left = 0
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        BackColor = Color.FromArgb(247, 220, 111)
        ' The custom format gives a two-digit day, a two-digit month and a four-digit year; each
        ' "/" becomes the current culture's date separator.
        txtDate.Text = Date.Today.ToString("dd/MM/yyyy")
        txtArrivalDate.Text = Date.Today.ToString("dd/MM/yyyy")
        ' Both date boxes end up with the same day-first text taken from txtDate.
        txtArrivalDate.Text = txtDate.Text
        ' Throws ArgumentOutOfRangeException if the combo box has no items.
        cmbTransactionType.SelectedIndex = 0
        SetupTransactionGrid()
        RepeatValue()
    End Sub

    ''' <summary>
    '''    Gera valor de repetição com base na linha correte
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RepeatValue()
        kCounterLn = Database.MaxValue("ÁrvoreDoPrograma")
        ' Late-bound arithmetic: a maximum of 41 makes the box show "42".
        Me.txtCounter.Text = kCounterLn + 1
    End Sub

    Private Sub loadDgVModules()
        ' Column 0 carries the record id and is hidden; column 1 is the visible title.
        dgvModules.ColumnCount = 2
        dgvModules.Columns(0).Name = "ÍndexRegistro"
        dgvModules.Columns(0).Visible = False ' hidden column
        dgvModules.Columns(1).Name = "TITULO_MODULO"
        dgvModules.Columns(1).Width = 370
        ' The clause is joined straight after the table name, so any real condition must begin
        ' with a space and the WHERE keyword.
        loadListModule(" ")
    End Sub

    Private Sub loadListModule(Optional whereClause As String = "")

        Dim QueryResults As DataTable

        ' GetTable runs outside the Try, so an error here is not shown by the MsgBox below.
        QueryResults = Database.GetTable("SELECT * FROM ÁrvoreDoPrograma" & whereClause & " ORDER BY TITULO_MODULO ASC")
        Try
            ' With no rows returned, the grid is not cleared and keeps its earlier rows.
            If QueryResults.Rows.Count > 0 Then
                dgvModules.Rows.Clear()

                For i As Integer = 0 To QueryResults.Rows.Count - 1
                    ' Rows(i) addresses the row just added only because the grid was cleared
                    ' first.
                    dgvModules.Rows.Add()
                    'table structure -->                      row, column, value.
                    With dgvModules.Rows(i)
                        ' The hidden cell receives IDNIVEL, which the selection handlers read back
                        ' as the module id.
                        .Cells(0).Value = QueryResults.Rows(i).Item("IDNIVEL").ToString
                        .Cells(1).Value = QueryResults.Rows(i).Item("TITULO_MODULO").ToString
                    End With
                Next
            End If

            QueryResults.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation, "BUG")
        End Try
    End Sub

    Private Sub loadDgVExercises()
        dgvExercises.ColumnCount = 3
        dgvExercises.Columns(0).Name = "ÍndexRegistro"
        dgvExercises.Columns(0).Visible = False ' hidden column
        dgvExercises.Columns(1).Name = "TITULO_EXERCICIO"
        dgvExercises.Columns(1).Width = 400
        dgvExercises.Columns(2).Name = "DATA"
        dgvExercises.Columns(2).Width = 159
        loadListExercises(" ")
    End Sub

    Private Sub loadListExercises(Optional whereClause As String = "")
        Dim QueryResults As DataTable

        QueryResults = Database.GetTable("SELECT * FROM Exercicios" & whereClause & " ORDER BY TITULO ASC")
        Try
            If QueryResults.Rows.Count > 0 Then
                dgvExercises.Rows.Clear()

                For i As Integer = 0 To QueryResults.Rows.Count - 1
                    dgvExercises.Rows.Add()
                    'table structure -->                      row, column, value.
                    With dgvExercises.Rows(i)
                        .Cells(0).Value = QueryResults.Rows(i).Item("IDEXERCICIO").ToString
                        .Cells(1).Value = QueryResults.Rows(i).Item("TITULO").ToString
                        ' DATA is turned into text with the current culture's formatting.
                        .Cells(2).Value = QueryResults.Rows(i).Item("DATA").ToString
                    End With
                Next
            End If

            QueryResults.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation, "BUG")
        End Try
    End Sub

    Private Sub cellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

        ' SelectedRows lists only fully selected rows, so in cell selection mode this exits.
        If dgvModules.SelectedRows.Count = 0 Then Exit Sub
        txtModuleTitle.Clear()
        txtModuleId.Clear()

        txtModuleId.Text = dgvModules.SelectedRows(0).Cells(0).Value
        txtModuleTitle.Text = dgvModules.SelectedRows(0).Cells(1).Value

        ' hide gridview
        dgvModules.Visible = False

        ' Moves focus off the grid once the choice is copied.
        Kf5y7BL.Focus()
    End Sub

    Private Sub DgV_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtModuleTitle.Clear()
            txtModuleId.Clear()
            If dgvModules.RowCount = 0 Then Exit Sub
            If dgvModules.SelectedRows.Count = 0 Then Exit Sub
            txtModuleId.Text = dgvModules.SelectedRows(0).Cells(0).Value
            txtModuleTitle.Text = dgvModules.SelectedRows(0).Cells(1).Value

            ' hide gridview
            dgvModules.Visible = False

            Kf5y7BL.Focus()
        End If

        If e.KeyCode = Keys.F3 Then
            'append in list
            Record.Values = New Object
            Record.AddNew()
            Database.Add(Record.Fields, "ÁrvoreDoPrograma", "TITULO_MODULO", "IDMOD", "CÓDIGO")

            ' Record is disposed here, right after the add.
            If Record IsNot Nothing Then Record.Dispose()
        End If

        If e.KeyCode = Keys.F1 Then

            If dgvModules.SelectedRows.Count = 0 Then Exit Sub


            Dim _idnivel As Integer
            ' The hidden cell holds text, which VB converts implicitly: "17" becomes 17, while
            ' non-numeric text throws InvalidCastException.
            _idnivel = dgvModules.SelectedRows(0).Cells(0).Value

            Record.Values = New Object
            Record.Edit()
            Record.Find(_idnivel)

            ' As with F3, Record is disposed once the edit and find are issued.
            If Record IsNot Nothing Then Record.Dispose()
        End If

        ' Backspace returns focus to the title box so typing can resume.
        If e.KeyCode = Keys.Back Then
            txtModuleTitle.Focus()
        End If
    End Sub

    Private Sub txtExercise_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtExercise.GotFocus

        ' Columns are built on the first focus only, and rows are reloaded only when the grid is
        ' empty, so later focus keeps the current rows.
        If dgvExercises.ColumnCount = 0 Then loadDgVExercises()
        If dgvExercises.RowCount = 0 Then loadListExercises(" ")
        dgvExercises.Visible = True
        ' Brings the grid in front of sibling controls so it overlays the fields beneath it.
        dgvExercises.BringToFront()
    End Sub

End Class
