' Lists in a grid the files found under a chosen folder, and hands work for the selected row to
' the main window. On load, on a folder pick and on a reload, it sets up nine grid columns and
' walks every matching subfolder and file. For each file it asks the main window to read the file
' into a DataTable, and shows that table's first row. Double-clicking a row or pressing Enter on
' it runs a long series of steps. Each step reads a value from the main window or the settings by
' name and, depending on the result, calls a named method there. The grid and the scan counter are
' shared by all handlers, and a scan ends early if another starts during it.
Imports System.IO

''' <summary>
''' Keeps only the scan root and scan counter as state of its own; everything else lives in the
''' grid, the settings object or the main window.
''' </summary>
Public Class DocumentationTouteCompilation
    ''' <summary>
    ''' Window-fitting helper held as Object, so its methods are called by name, at load and on each
    ''' resize, each time with this form.
    ''' </summary>
    Private oAjustFenetre As Object = New AjustFenetre()
    ''' <summary>
    ''' Root folder of the scan. Starts at the startup path and takes the text box value whenever a
    ''' scan runs with a text other than the two values PopulateListInfoFile tests; for those two
    ''' the current root is kept.
    ''' </summary>
    Private mInfoFile As String = Application.StartupPath
    Public sInfoFile As String = Eb30.d3Y5(Nothing, 439019159, 15, 6)
    ''' <summary>
    ''' The main window. MAJ_DATAS in each scan and every step of the Enter and double-click
    ''' sequences call into it by name. It must therefore be set through pParentForm before the form
    ''' loads whenever the scan can find files, since a member call on Nothing throws.
    ''' </summary>
    Private mParentForm As Object
    ''' <summary>
    ''' Application settings held as Object, so their members are read and called by name, the same
    ''' way as the main window's.
    ''' </summary>
    Private oSettings As Object = My.MySettings.Default
    ''' <summary>
    ''' Counts the scans started. A scan that sees a newer one begun during its DoEvents stops.
    ''' </summary>
    Private iNumeroScan As Integer

    ''' <summary>
    ''' Only builds the designer controls; the grid columns are set up at Load, not here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Gives access to the main window; the value is stored without any check, and every later call
    ''' uses whatever was last assigned.
    ''' </summary>
    Public Property pParentForm() As Object
        Get
            Return mParentForm
        End Get
        Set(ByVal value As Object)
            mParentForm = value
        End Set
    End Property

    ''' <summary>
    ''' Order matters here: the text box must hold the folder before the scan reads it, and the
    ''' columns must exist before the scan writes cells up to index 7. The window helper runs last,
    ''' after the grid is filled.
    ''' </summary>
    Private Sub DocumentationTouteCompilation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDirInfo.Text = CStr(CallByName(oSettings, Eb30.d3Y5(Nothing, 439018959, 10, 7), CallType.Get, Eb30.d3Y5(Nothing, 439018796, 5, 2)))
        Call libeleDatagridview()
        Call PopulateListInfoFile()
        CallByName(oAjustFenetre, Eb30.d3Y5(Nothing, 439018766, 3, 3), CallType.Method, Me)
    End Sub

    ''' <summary>
    ''' Sets nine columns and names each one. Columns 1 to 5 are shown with fixed pixel widths of
    ''' 300, 270, 100, 90 and 90; columns 0, 6, 7 and 8 are hidden. Hidden columns still hold
    ''' values: column 0 is read back by recuperationVariableinfoFile, and column 7 keeps the file
    ''' path copied to txtInfoFile.
    ''' </summary>
    Public Sub libeleDatagridview()
        ' Setting ColumnCount to 9 again on a later call, as btnQuit_Click does, keeps the
        ' existing columns, so the names and widths below are simply reapplied.
        DataGridViewCompilation.ColumnCount = 9

        DataGridViewCompilation.Columns(0).Name = Eb30.d3Y5(Nothing, 439018855, 4, 1)
        DataGridViewCompilation.Columns(0).Visible = False
        DataGridViewCompilation.Columns(1).Name = Eb30.d3Y5(Nothing, 439018867, 8, 8)
        DataGridViewCompilation.Columns(1).Width = 300
        DataGridViewCompilation.Columns(2).Name = Eb30.d3Y5(Nothing, 439018844, 2, 3)
        DataGridViewCompilation.Columns(2).Width = 270
        DataGridViewCompilation.Columns(3).Name = Eb30.d3Y5(Nothing, 439018145, 7, 8)
        DataGridViewCompilation.Columns(3).Width = 100
        DataGridViewCompilation.Columns(4).Name = Eb30.d3Y5(Nothing, 439018145, 2, 1)
        DataGridViewCompilation.Columns(4).Width = 90
        DataGridViewCompilation.Columns(5).Name = Eb30.d3Y5(Nothing, 439018120, 6, 8)
        DataGridViewCompilation.Columns(5).Width = 90
        DataGridViewCompilation.Columns(6).Name = Eb30.d3Y5(Nothing, 439018135, 6, 3)
        DataGridViewCompilation.Columns(6).Visible = False
        DataGridViewCompilation.Columns(7).Name = Eb30.d3Y5(Nothing, 439018216, 10, 3)
        DataGridViewCompilation.Columns(7).Visible = False
        DataGridViewCompilation.Columns(8).Name = Eb30.d3Y5(Nothing, 439018238, 10, 1)
        DataGridViewCompilation.Columns(8).Visible = False
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch. It clears the grid, fixes the root folder and walks the
    ''' folders and files that match their patterns. It adds one grid row for each file whose read
    ''' through the main window returns True and at least one table row. Files whose read returns
    ''' False or no rows are skipped without a message. An exception from the directory walk or from
    ''' the main window ends the scan, leaving the grid partly filled.
    ''' </summary>
    Public Sub PopulateListInfoFile()
        Dim pathProjetEnCours As String = String.Empty
        ' Worked case: scan 3 is running and a folder pick starts scan 4, which clears and refills
        ' the grid. When control returns to scan 3 after its DoEvents, 3 <> 4 and it exits.
        iNumeroScan = iNumeroScan + 1
        Dim iCeScan As Integer = iNumeroScan
        ' A file below two matching directories is listed once.
        Dim filesVus As New HashSet(Of String)

        ' Clearing first keeps count in step with the grid, so the row just added is at index
        ' count - 1.
        DataGridViewCompilation.Rows.Clear()
        ' Always one more than the rows this scan has added. After two rows it is 3, and the next
        ' row added lands at index 2.
        Dim count As Integer = 1
        ' The first value is compared with both sides uppercased, but the second only with the
        ' text box uppercased, so it matches only if that value has no lowercase letters. Or
        ' evaluates both sides every time. On a match, mInfoFile keeps its current value, which is
        ' the startup path until some other folder has been scanned.
        If txtDirInfo.Text.ToUpper = Eb30.d3Y5(Nothing, 439018031, 3, 1).ToUpper Or txtDirInfo.Text.ToUpper = Eb30.d3Y5(Nothing, 439019152, 14, 1) Then
            mInfoFile = mInfoFile
        Else
            mInfoFile = txtDirInfo.Text
        End If

        'recupère les chemins des diverses compilations
        For Each dirContainSousDossier As String In Directory.GetDirectories(mInfoFile, Eb30.d3Y5(Nothing, 439018030, 13, 0), SearchOption.AllDirectories)

            ' AllDirectories is used at both levels, so files in nested subfolders of each
            ' matching directory are included; filesVus skips those already listed through a
            ' matching ancestor.
            For Each files As String In Directory.GetFiles(dirContainSousDossier, Eb30.d3Y5(Nothing, 439018019, 1, 6), SearchOption.AllDirectories)
                ' HashSet.Add returns False for a path already present, so repeat visits are
                ' dropped before any work. The default string comparer is ordinal and
                ' case-sensitive, so the same file reached under a differently cased path would be
                ' listed twice.
                If Not filesVus.Add(files) Then Continue For
                ' DoEvents lets clicks, key presses and resizes run while the scan is still going,
                ' so those handlers can see a grid that is only partly filled. A refresh or a folder
                ' chosen meanwhile has cleared and refilled the grid: this scan ends there.
                System.Windows.Forms.Application.DoEvents()
                If iCeScan <> iNumeroScan Then Exit Sub
                Dim fInfo As New FileInfo(files)
                ' A fresh table for each file, typed Object so its Rows are reached at run time;
                ' MAJ_DATAS receives it, and the code below reads its first row afterwards.
                Dim dtEnregistrementInfo As Object = New DataTable
                Dim sRecupInfoFile As Object = Eb30.d3Y5(Nothing, 439017991, 8, 0)
                Dim bTest As Boolean

                ' Chooses one of two prefix and suffix pairs to wrap the file path before it goes
                ' to the main window. This test uppercases both sides, unlike the second value
                ' tested for the root folder.
                If txtDirInfo.Text.ToUpper = Eb30.d3Y5(Nothing, 439018030, 9, 0).ToUpper Then
                    pathProjetEnCours = Eb30.d3Y5(Nothing, 439018108, 12, 5) & files.ToString & Eb30.d3Y5(Nothing, 439018054, 10, 1)
                Else
                    pathProjetEnCours = Eb30.d3Y5(Nothing, 439018371, 15, 5) & files.ToString & Eb30.d3Y5(Nothing, 439018052, 2, 3)
                End If

                ' MAJ_DATAS is resolved by name at run time on the main window, and its result is
                ' converted to Boolean. False skips the file without adding a row or advancing
                ' count.
                bTest = pParentForm.MAJ_DATAS(pathProjetEnCours, sRecupInfoFile, dtEnregistrementInfo)
                If bTest = False Then Continue For

                'rempli le datagridview
                If dtEnregistrementInfo.Rows.Count > 0 Then
                    DataGridViewCompilation.Rows.Add()
                    ' The grid was cleared at the start and rows are added only here, so count - 1
                    ' is the index of the row Rows.Add just created.
                    With DataGridViewCompilation.Rows(count - 1)
                        ' Each cell takes the ToString of a named column of that first row. A
                        ' column name the table lacks throws and ends the scan with the rows added
                        ' so far.
                        .Cells(0).Value = dtEnregistrementInfo.Rows(0)(Eb30.d3Y5(Nothing, 439018485, 14, 0)).ToString()
                        .Cells(1).Value = dtEnregistrementInfo.Rows(0)(Eb30.d3Y5(Nothing, 439018453, 12, 8)).ToString()
                        .Cells(2).Value = dtEnregistrementInfo.Rows(0)(Eb30.d3Y5(Nothing, 439018840, 0, 7)).ToString()
                        .Cells(3).Value = dtEnregistrementInfo.Rows(0)(Eb30.d3Y5(Nothing, 439018158, 1, 7)).ToString()
                        ' Cell 6 is filled even though its column is hidden, so it can be read
                        ' later without showing it.
                        .Cells(6).Value = dtEnregistrementInfo.Rows(0)(Eb30.d3Y5(Nothing, 439018485, 2, 0)).ToString()
                        ' A date that is null or not a date leaves its cell empty (CDate would
                        ' throw and end the scan). Both date cells use the same format string.
                        .Cells(4).Value = If(IsDate(dtEnregistrementInfo.Rows(0)(Eb30.d3Y5(Nothing, 439018354, 10, 3))), CDate(dtEnregistrementInfo.Rows(0)(Eb30.d3Y5(Nothing, 439018354, 10, 3))).ToString(Eb30.d3Y5(Nothing, 439018332, 2, 1)), String.Empty)
                        .Cells(5).Value = If(IsDate(dtEnregistrementInfo.Rows(0)(Eb30.d3Y5(Nothing, 439017607, 5, 0))), CDate(dtEnregistrementInfo.Rows(0)(Eb30.d3Y5(Nothing, 439017607, 5, 0))).ToString(Eb30.d3Y5(Nothing, 439018332, 2, 1)), String.Empty)
                        ' Cell 7 keeps the raw file path; the selection handler copies it to
                        ' txtInfoFile.
                        .Cells(7).Value = files.ToString
                    End With
                    count = count + 1
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Two fixed calls into the main window, made in this order. They take no input from the grid,
    ''' so their effect does not depend on which row is selected.
    ''' </summary>
    Private Sub paramULTFILE()
        Dim sNomDernierInfoFile As String = Eb30.d3Y5(Nothing, 439017713, 5, 7)
        CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017809, 6, 1), CallType.Method, sNomDernierInfoFile)
        sNomDernierInfoFile = Eb30.d3Y5(Nothing, 439019154, 8, 3)
        sNomDernierInfoFile = Eb30.d3Y5(Nothing, 439021227, 1, 4)
        CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017810, 11, 2), CallType.Method, sNomDernierInfoFile)
    End Sub

    ''' <summary>
    ''' Runs the full sequence for the selected row, and stops before any step when no row is
    ''' selected. The first gate shows a message and stops when its value equals False; by then
    ''' suppressionCheckBox, DesactiveBtnModifColnSampleCtrl and activerBtnSauvegardeAntecedent have
    ''' already run. Otherwise four optional steps run, each when its own value reads False, and
    ''' then eleven fixed steps run in order.
    ''' </summary>
    Private Sub DataGridViewProjetEnCours_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewCompilation.CellDoubleClick

        ' Later steps index SelectedRows(0), so nothing below may run on an empty selection.
        If DataGridViewCompilation.SelectedRows.Count = 0 Then Exit Sub
        Call suppressionCheckBox()
        Call DesactiveBtnModifColnSampleCtrl()

        Call activerBtnSauvegardeAntecedent()

        ' The value comes back as Object and is compared with False at run time. A value that
        ' cannot be converted to Boolean, such as a non-numeric string, throws instead of choosing
        ' a branch.
        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020594, 6, 6), CallType.Get, Eb30.d3Y5(Nothing, 439020671, 0, 2), Eb30.d3Y5(Nothing, 439020617, 12, 1)) = False Then
            MsgBox(Eb30.d3Y5(Nothing, 439020613, 4, 1))
        Else
            If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020604, 5, 8), CallType.Get, Eb30.d3Y5(Nothing, 439020953, 10, 0), Eb30.d3Y5(Nothing, 439021034, 15, 2)) = False Then
                affEchantillon()
            End If
            If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020599, 14, 3), CallType.Get, Eb30.d3Y5(Nothing, 439021041, 15, 1), Eb30.d3Y5(Nothing, 439021015, 15, 5)) = False Then
                Call affFiltreOuMethode()
            End If
            If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020593, 4, 5), CallType.Get, Eb30.d3Y5(Nothing, 439020833, 3, 6), Eb30.d3Y5(Nothing, 439020852, 1, 2)) = False Then
                ' Each of these two blocks passes its own fixed text to a different named method;
                ' the two run independently of each other.
                Dim LibereReactif As String = Eb30.d3Y5(Nothing, 439020800, 10, 2)
                CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017812, 6, 4), CallType.Method, LibereReactif)
            End If
            If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020598, 10, 2), CallType.Get, Eb30.d3Y5(Nothing, 439020833, 0, 6), Eb30.d3Y5(Nothing, 439020218, 10, 3)) = False Then
                Dim LibereAntecedent As String = Eb30.d3Y5(Nothing, 439020208, 5, 7)
                CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017811, 6, 3), CallType.Method, LibereAntecedent)
            End If

            Call chargementSettings()
            Call AffExaminateur()
            Call Condition_France()
            Call ReglageIcone()
            ' CheckBoxCNR ends by calling ValoAffichageEdition, so that method also runs once in
            ' this sequence.
            Call CheckBoxCNR()
            Call ChargeLibEquipe()
            Call PresentationResultatTexte()
            ' Creates its folder and sends its eight calls only while the folder is absent; on
            ' later rows it does nothing.
            Call generationListeInfofile()
            Call paramULTFILE()
            Call recuperationVariableinfoFile()
            Call classementOnglet()
        End If
    End Sub

    ''' <summary>
    ''' Nine blocks in all. Four conditional blocks read a value from the settings, three read one
    ''' from the main window, and each block whose value equals False passes a fixed text to a named
    ''' method on the same object. Two calls between them, one on the settings and one on the main
    ''' window, run every time.
    ''' </summary>
    Private Sub PresentationResultatTexte()
        If CallByName(oSettings, Eb30.d3Y5(Nothing, 439020604, 12, 8), CallType.Get, Eb30.d3Y5(Nothing, 439020246, 14, 3), Eb30.d3Y5(Nothing, 439020065, 2, 1)) = False Then
            ' Each block declares its own sTxtDonnees, so no text carries from one block into the
            ' next.
            Dim sTxtDonnees As String = String.Empty
            sTxtDonnees = Eb30.d3Y5(Nothing, 439020070, 2, 0)
            CallByName(oSettings, Eb30.d3Y5(Nothing, 439017816, 8, 8), CallType.Method, sTxtDonnees)
        End If

        If CallByName(oSettings, Eb30.d3Y5(Nothing, 439020598, 8, 2), CallType.Get, Eb30.d3Y5(Nothing, 439020241, 5, 4), Eb30.d3Y5(Nothing, 439023307, 7, 1)) = False Then
            Dim sTxtDonnees As String = String.Empty
            sTxtDonnees = Eb30.d3Y5(Nothing, 439023301, 0, 5)
            CallByName(oSettings, Eb30.d3Y5(Nothing, 439017814, 1, 6), CallType.Method, sTxtDonnees)
        End If

        If CallByName(oSettings, Eb30.d3Y5(Nothing, 439020599, 9, 3), CallType.Get, Eb30.d3Y5(Nothing, 439020242, 9, 7), Eb30.d3Y5(Nothing, 439022273, 5, 0)) = False Then
            Dim sTxtDonnees As String = String.Empty
            sTxtDonnees = Eb30.d3Y5(Nothing, 439022141, 4, 8)
            CallByName(oSettings, Eb30.d3Y5(Nothing, 439017813, 12, 5), CallType.Method, sTxtDonnees)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439025238, 13, 8), CallType.Get, Eb30.d3Y5(Nothing, 439025596, 3, 4), Eb30.d3Y5(Nothing, 439025589, 13, 0)) = False Then
            Dim sTxtDonnees As String = String.Empty
            sTxtDonnees = Eb30.d3Y5(Nothing, 439025545, 14, 8)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017809, 1, 1), CallType.Method, sTxtDonnees)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439025246, 2, 0), CallType.Get, Eb30.d3Y5(Nothing, 439025597, 15, 5), Eb30.d3Y5(Nothing, 439020217, 10, 0)) = False Then
            Dim sTxtDonnees As String = String.Empty
            sTxtDonnees = Eb30.d3Y5(Nothing, 439024473, 6, 1)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017815, 13, 7), CallType.Method, sTxtDonnees)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439025246, 13, 0), CallType.Get, Eb30.d3Y5(Nothing, 439010424, 5, 5), Eb30.d3Y5(Nothing, 439010377, 5, 8)) = False Then
            Dim sTxtDonnees As String = String.Empty
            sTxtDonnees = Eb30.d3Y5(Nothing, 439010726, 12, 8)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017815, 12, 7), CallType.Method, sTxtDonnees)
        End If

        ' These two calls have no gate and run on every pass, between the main-window blocks and
        ' the final settings block.
        CallByName(oSettings, Eb30.d3Y5(Nothing, 439018954, 12, 2), CallType.Method, Eb30.d3Y5(Nothing, 439010244, 3, 4))
        CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018956, 8, 4), CallType.Method, Eb30.d3Y5(Nothing, 439010114, 4, 0))

        If CallByName(oSettings, Eb30.d3Y5(Nothing, 439020598, 5, 2), CallType.Get, Eb30.d3Y5(Nothing, 439009472, 12, 4), Eb30.d3Y5(Nothing, 439009315, 10, 8)) = False Then
            Dim sTxtDonnees As String = String.Empty
            sTxtDonnees = Eb30.d3Y5(Nothing, 439009290, 4, 0)
            CallByName(oSettings, Eb30.d3Y5(Nothing, 439017816, 13, 8), CallType.Method, sTxtDonnees)
        End If
    End Sub

    ''' <summary>
    ''' Three independent blocks, each gated by a value from the main window equal to False.
    ''' </summary>
    Private Sub suppressionCheckBox()
        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020592, 6, 4), CallType.Get, Eb30.d3Y5(Nothing, 439013006, 9, 1), Eb30.d3Y5(Nothing, 439013012, 11, 3)) = False Then
            Dim sDataInfoFile As String = String.Empty
            sDataInfoFile = Eb30.d3Y5(Nothing, 439013091, 2, 6)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017809, 3, 1), CallType.Method, sDataInfoFile)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020598, 10, 2), CallType.Get, Eb30.d3Y5(Nothing, 439012999, 3, 8), Eb30.d3Y5(Nothing, 439012431, 5, 0)) = False Then
            Dim sDataInfoFile As String = String.Empty
            sDataInfoFile = Eb30.d3Y5(Nothing, 439012446, 4, 7)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017813, 7, 5), CallType.Method, sDataInfoFile)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020599, 8, 3), CallType.Get, Eb30.d3Y5(Nothing, 439013002, 13, 5), Eb30.d3Y5(Nothing, 439012307, 9, 0)) = False Then
            Dim sDataInfoFile As String = String.Empty
            sDataInfoFile = Eb30.d3Y5(Nothing, 439012140, 4, 3)
            ' The third block adds a numeric test: a read of 2 runs the call, while 0 or -1 skips
            ' it.
            If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017816, 15, 8), CallType.Get, sDataInfoFile) > 0 Then
                CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017810, 11, 2), CallType.Method, Eb30.d3Y5(Nothing, 439015152, 0, 4))
            End If
        End If
    End Sub

    ''' <summary>
    ''' One gated call: when the main window's value equals False, a fixed text goes to one of its
    ''' methods; otherwise nothing changes.
    ''' </summary>
    Private Sub ReglageIcone()
        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020598, 6, 2), CallType.Get, Eb30.d3Y5(Nothing, 439014947, 10, 5), Eb30.d3Y5(Nothing, 439014926, 12, 3)) = False Then
            Dim sIcone As String = String.Empty
            sIcone = Eb30.d3Y5(Nothing, 439014928, 6, 4)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017810, 13, 2), CallType.Method, sIcone)
        End If
    End Sub

    ''' <summary>
    ''' Four independent blocks tested in order; each looks at a different value, so any combination
    ''' can run.
    ''' </summary>
    Private Sub Condition_France()
        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020596, 10, 0), CallType.Get, Eb30.d3Y5(Nothing, 439014676, 4, 3), Eb30.d3Y5(Nothing, 439014752, 9, 6)) = False Then
            Dim sCondition As String = String.Empty
            sCondition = Eb30.d3Y5(Nothing, 439014735, 12, 6)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017813, 7, 5), CallType.Method, sCondition)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020592, 15, 4), CallType.Get, Eb30.d3Y5(Nothing, 439014673, 5, 6), Eb30.d3Y5(Nothing, 439017135, 13, 4)) = False Then
            Dim sCondition As String = String.Empty
            sCondition = Eb30.d3Y5(Nothing, 439017124, 7, 3)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017809, 3, 1), CallType.Method, sCondition)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020604, 8, 8), CallType.Get, Eb30.d3Y5(Nothing, 439014678, 13, 1), Eb30.d3Y5(Nothing, 439015942, 10, 8)) = False Then
            Dim sCondition As String = String.Empty
            sCondition = Eb30.d3Y5(Nothing, 439015967, 3, 6)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017815, 13, 7), CallType.Method, sCondition)
        End If

        ' Only this last block makes two calls, the second with a fixed argument of its own rather
        ' than sCondition.
        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020604, 0, 8), CallType.Get, Eb30.d3Y5(Nothing, 439002912, 12, 2), Eb30.d3Y5(Nothing, 439002939, 7, 7)) = False Then
            Dim sCondition As String = Eb30.d3Y5(Nothing, 439002889, 1, 1)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017813, 5, 5), CallType.Method, sCondition)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018954, 7, 2), CallType.Method, Eb30.d3Y5(Nothing, 439001738, 0, 0))
        End If
    End Sub

    ''' <summary>
    ''' The middle call runs every time, while the first and last run only when their own values
    ''' equal False, so the three calls keep this order whenever they all run.
    ''' </summary>
    Private Sub ChargeLibEquipe()
        Dim sEquipe As String = Eb30.d3Y5(Nothing, 439019156, 4, 5)
        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020593, 4, 5), CallType.Get, Eb30.d3Y5(Nothing, 439025593, 9, 1), Eb30.d3Y5(Nothing, 439001633, 15, 3)) = False Then
            sEquipe = Eb30.d3Y5(Nothing, 439001660, 1, 1)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017816, 8, 8), CallType.Method, sEquipe)
        End If

        sEquipe = Eb30.d3Y5(Nothing, 439019154, 9, 3)
        sEquipe = Eb30.d3Y5(Nothing, 439004916, 0, 2)
        CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017815, 8, 7), CallType.Method, sEquipe)

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020604, 12, 8), CallType.Get, Eb30.d3Y5(Nothing, 439004102, 6, 4), Eb30.d3Y5(Nothing, 439001636, 15, 6)) = False Then
            sEquipe = Eb30.d3Y5(Nothing, 439019157, 0, 4)
            sEquipe = Eb30.d3Y5(Nothing, 439004912, 4, 6)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017816, 14, 8), CallType.Method, sEquipe)
        End If
    End Sub

    ''' <summary>
    ''' Enter runs the same steps as a double-click but in another order, with Condition_France and
    ''' ReglageIcone first and paramULTFILE last. It also has no first gate that can stop the
    ''' sequence with a message, so a change to one path does not carry to the other. Other keys
    ''' pass through untouched.
    ''' </summary>
    Private Sub DataGridViewProjetEnCours_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewCompilation.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' recuperationVariableinfoFile reads SelectedRows(0), so leaving here protects that read,
            ' as in the double-click handler.
            If DataGridViewCompilation.SelectedRows.Count = 0 Then Exit Sub
            Call Condition_France()
            Call ReglageIcone()
            Call DesactiveBtnModifColnSampleCtrl()
            Call suppressionCheckBox()
            Call activerBtnSauvegardeAntecedent()

            ' This optional step and the next two blocks each test their own value against False,
            ' as in the double-click sequence.
            If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020604, 6, 8), CallType.Get, Eb30.d3Y5(Nothing, 439020957, 3, 4), Eb30.d3Y5(Nothing, 439004015, 11, 2)) = False Then
                Call affEchantillon()
            End If

            Call chargementSettings()

            If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020596, 7, 0), CallType.Get, Eb30.d3Y5(Nothing, 439021040, 3, 0), Eb30.d3Y5(Nothing, 439021009, 0, 3)) = False Then
                Call affFiltreOuMethode()
            End If

            If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020595, 2, 7), CallType.Get, Eb30.d3Y5(Nothing, 439020832, 5, 7), Eb30.d3Y5(Nothing, 439020862, 9, 8)) = False Then
                Dim sValue As String = Eb30.d3Y5(Nothing, 439020805, 8, 7)
                CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017812, 11, 4), CallType.Method, sValue)
            End If

            If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020592, 4, 4), CallType.Get, Eb30.d3Y5(Nothing, 439020835, 2, 4), Eb30.d3Y5(Nothing, 439020221, 10, 4)) = False Then
                Dim sFile As String = Eb30.d3Y5(Nothing, 439020209, 1, 6)
                CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017816, 2, 8), CallType.Method, sFile)
            End If

            Call AffExaminateur()
            Call PresentationResultatTexte()
            Call CheckBoxCNR()
            Call ChargeLibEquipe()
            Call generationListeInfofile()
            Call recuperationVariableinfoFile()
            Call classementOnglet()
            Call paramULTFILE()
            ' Set after the sequence so the grid does not also handle Enter, which would move the
            ' current cell down one row. If any step throws, this line is not reached.
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' The calls below run only when the folder under the startup path is absent, which means at
    ''' most once per folder creation. They go to the main window, pParentForm.
    ''' </summary>
    Public Sub generationListeInfofile()
        ' CreateDirectory also creates any missing parent folders; the existence test and the
        ' creation build their paths separately from the startup path and a fixed text.
        If Not Directory.Exists(Application.StartupPath + Eb30.d3Y5(Nothing, 439003646, 4, 0)) Then
            Directory.CreateDirectory(Application.StartupPath + Eb30.d3Y5(Nothing, 439003646, 8, 0))
            ' oInfoFile is the same object as pParentForm; each of the eight calls below passes
            ' one fixed text to a named method.
            Dim oInfoFile As Object = pParentForm
            CallByName(oInfoFile, Eb30.d3Y5(Nothing, 439018954, 9, 2), CallType.Method, Eb30.d3Y5(Nothing, 439003431, 5, 8))
            CallByName(oInfoFile, Eb30.d3Y5(Nothing, 439018956, 11, 4), CallType.Method, Eb30.d3Y5(Nothing, 439006946, 7, 3))
            CallByName(oInfoFile, Eb30.d3Y5(Nothing, 439018957, 8, 5), CallType.Method, Eb30.d3Y5(Nothing, 439006408, 3, 0))
            CallByName(oInfoFile, Eb30.d3Y5(Nothing, 439018952, 1, 0), CallType.Method, Eb30.d3Y5(Nothing, 439005951, 6, 4))
            CallByName(oInfoFile, Eb30.d3Y5(Nothing, 439018955, 4, 3), CallType.Method, Eb30.d3Y5(Nothing, 439005820, 3, 7))
            CallByName(oInfoFile, Eb30.d3Y5(Nothing, 439018957, 1, 5), CallType.Method, Eb30.d3Y5(Nothing, 439005320, 5, 1))
            CallByName(oInfoFile, Eb30.d3Y5(Nothing, 439018958, 15, 6), CallType.Method, Eb30.d3Y5(Nothing, 439005608, 3, 2))
            CallByName(oInfoFile, Eb30.d3Y5(Nothing, 439018944, 9, 8), CallType.Method, Eb30.d3Y5(Nothing, 439008468, 5, 0))
        End If
    End Sub

    ''' <summary>
    ''' Eleven gated blocks on the main window. Ten run when their value equals False, and the last
    ''' runs when a numeric read equals 0. Six of the False blocks also call
    ''' ecritureTextboxInfoFile, which makes one more call for each row it reads, so the cost of
    ''' this method grows with the data behind those names. It runs from CheckBoxCNR as well as from
    ''' any outside caller.
    ''' </summary>
    Public Sub ValoAffichageEdition()
        Dim sValo_AffichageEdition As String = String.Empty

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020598, 11, 2), CallType.Get, Eb30.d3Y5(Nothing, 439007437, 3, 2), Eb30.d3Y5(Nothing, 439007454, 2, 4)) = False Then
            sValo_AffichageEdition = String.Empty
            sValo_AffichageEdition = Eb30.d3Y5(Nothing, 439007446, 12, 2)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017815, 1, 7), CallType.Method, sValo_AffichageEdition)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020593, 15, 5), CallType.Get, Eb30.d3Y5(Nothing, 439007434, 9, 5), Eb30.d3Y5(Nothing, 438993836, 13, 0)) = False Then
            sValo_AffichageEdition = String.Empty
            sValo_AffichageEdition = Eb30.d3Y5(Nothing, 438993816, 10, 6)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017816, 12, 8), CallType.Method, sValo_AffichageEdition)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020593, 13, 5), CallType.Get, Eb30.d3Y5(Nothing, 439007434, 4, 5), Eb30.d3Y5(Nothing, 438996293, 9, 3)) = False Then
            sValo_AffichageEdition = String.Empty
            sValo_AffichageEdition = Eb30.d3Y5(Nothing, 438995646, 8, 5)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017812, 2, 4), CallType.Method, sValo_AffichageEdition)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020592, 15, 4), CallType.Get, Eb30.d3Y5(Nothing, 439014946, 12, 4), Eb30.d3Y5(Nothing, 438998443, 4, 8)) = False Then
            sValo_AffichageEdition = String.Empty
            sValo_AffichageEdition = Eb30.d3Y5(Nothing, 438998413, 4, 7)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017815, 3, 7), CallType.Method, sValo_AffichageEdition)
            ' Runs inside the gate, so the rows for this name are rewritten only when the block's
            ' value reads False.
            ecritureTextboxInfoFile(Eb30.d3Y5(Nothing, 439014950, 1, 0))
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020599, 9, 3), CallType.Get, Eb30.d3Y5(Nothing, 439002918, 2, 4), Eb30.d3Y5(Nothing, 438998436, 2, 7)) = False Then
            sValo_AffichageEdition = String.Empty
            sValo_AffichageEdition = Eb30.d3Y5(Nothing, 438997858, 7, 8)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017812, 4, 4), CallType.Method, sValo_AffichageEdition)
            ecritureTextboxInfoFile(Eb30.d3Y5(Nothing, 439002916, 4, 6))
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020594, 6, 6), CallType.Get, Eb30.d3Y5(Nothing, 439000768, 15, 1), Eb30.d3Y5(Nothing, 438998436, 14, 7)) = False Then
            sValo_AffichageEdition = String.Empty
            sValo_AffichageEdition = Eb30.d3Y5(Nothing, 439000622, 11, 5)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017810, 10, 2), CallType.Method, sValo_AffichageEdition)
            ecritureTextboxInfoFile(Eb30.d3Y5(Nothing, 439000772, 9, 5))
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020592, 12, 4), CallType.Get, Eb30.d3Y5(Nothing, 439000772, 11, 5), Eb30.d3Y5(Nothing, 439000530, 6, 8)) = False Then
            sValo_AffichageEdition = String.Empty
            sValo_AffichageEdition = Eb30.d3Y5(Nothing, 439000361, 11, 7)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017814, 8, 6), CallType.Method, sValo_AffichageEdition)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017812, 0, 4), CallType.Method, Eb30.d3Y5(Nothing, 438999099, 3, 7))
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020595, 7, 7), CallType.Get, Eb30.d3Y5(Nothing, 438999139, 0, 5), Eb30.d3Y5(Nothing, 438998438, 3, 5)) = False Then
            sValo_AffichageEdition = String.Empty
            sValo_AffichageEdition = Eb30.d3Y5(Nothing, 438999311, 2, 2)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017808, 7, 0), CallType.Method, sValo_AffichageEdition)
            ecritureTextboxInfoFile(Eb30.d3Y5(Nothing, 438999143, 14, 1))
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020592, 14, 4), CallType.Get, Eb30.d3Y5(Nothing, 438986672, 5, 5), Eb30.d3Y5(Nothing, 438998437, 10, 6)) = False Then
            sValo_AffichageEdition = String.Empty
            sValo_AffichageEdition = Eb30.d3Y5(Nothing, 438986649, 13, 0)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017813, 15, 5), CallType.Method, sValo_AffichageEdition)
            ecritureTextboxInfoFile(Eb30.d3Y5(Nothing, 438986673, 2, 4))
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020592, 2, 4), CallType.Get, Eb30.d3Y5(Nothing, 439007435, 15, 4), Eb30.d3Y5(Nothing, 438998438, 2, 5)) = False Then
            sValo_AffichageEdition = String.Empty
            sValo_AffichageEdition = Eb30.d3Y5(Nothing, 438985761, 2, 8)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017809, 8, 1), CallType.Method, sValo_AffichageEdition)
            ecritureTextboxInfoFile(Eb30.d3Y5(Nothing, 439007439, 1, 0))
        End If

        ' A result of 0 runs the call; any other number skips it.
        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 438988583, 5, 0), CallType.Get, Eb30.d3Y5(Nothing, 438988599, 5, 0)) = 0 Then
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017810, 5, 2), CallType.Method, Eb30.d3Y5(Nothing, 438988623, 2, 6))
        End If
    End Sub

    ''' <summary>
    ''' Reads a table from the main window by name, using a text made of a fixed prefix followed by
    ''' varNomtxtInfoFile unchanged. For every row it sends one call built from the name, a fresh
    ''' GUID and the row's integer value. Example: rows holding 4, 7 and 9 lead to three calls
    ''' ending in 4, 7 and 9, each with a different GUID. With zero rows the loop runs 0 To -1 and
    ''' sends nothing; a table that comes back as Nothing throws on Rows.
    ''' </summary>
    Public Sub ecritureTextboxInfoFile(ByVal varNomtxtInfoFile As String)
        Dim dtDonnees As DataTable
        Dim sRequete As String = Eb30.d3Y5(Nothing, 438988023, 1, 5) & varNomtxtInfoFile
        dtDonnees = CType(CallByName(pParentForm, Eb30.d3Y5(Nothing, 438987980, 14, 8), CallType.Get, sRequete), DataTable)
        For i As Integer = 0 To dtDonnees.Rows.Count - 1
            ' CInt of the text throws on an empty or non-numeric value, which ends the loop after
            ' the earlier rows' calls have already gone out.
            Dim iIdentifiant As Integer = CInt(dtDonnees.Rows(i)(Eb30.d3Y5(Nothing, 439018485, 6, 0)).ToString())
            ' NewGuid gives a different value for each row, so no two calls from one run share it.
            Dim ramdomID As Guid = Guid.NewGuid()
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018959, 13, 7), CallType.Method, Eb30.d3Y5(Nothing, 438987988, 15, 0) & varNomtxtInfoFile & Eb30.d3Y5(Nothing, 438987819, 13, 5) & ramdomID.ToString() & Eb30.d3Y5(Nothing, 438987830, 7, 8) & CStr(iIdentifiant))
        Next
    End Sub

    ''' <summary>
    ''' Sends one fixed text first, then up to four more depending on values from the main window.
    ''' It ends by running ValoAffichageEdition, so every caller of this method also runs that one.
    ''' </summary>
    Public Sub CheckBoxCNR()
        Dim sRequete As String = String.Empty
        sRequete = Eb30.d3Y5(Nothing, 438987784, 5, 6)
        CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017813, 15, 5), CallType.Method, sRequete)
        sRequete = String.Empty

        ' This test compares the read with a fixed text rather than with False. When they differ,
        ' one call is made, and then a text assembled from twelve pieces in the order below goes
        ' to another method. Reordering these lines changes the text sent.
        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018956, 0, 4), CallType.Get, Eb30.d3Y5(Nothing, 438988266, 14, 6)) <> Eb30.d3Y5(Nothing, 438988242, 8, 7) Then
            sRequete = Eb30.d3Y5(Nothing, 438988093, 7, 2)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017813, 10, 5), CallType.Method, sRequete)
            sRequete = String.Empty
            sRequete = sRequete & Eb30.d3Y5(Nothing, 438987325, 5, 4)
            sRequete = sRequete & Eb30.d3Y5(Nothing, 438987679, 5, 2)
            sRequete = sRequete & Eb30.d3Y5(Nothing, 438987612, 6, 5)
            sRequete = sRequete & Eb30.d3Y5(Nothing, 438986799, 9, 1)
            sRequete = sRequete & Eb30.d3Y5(Nothing, 438987195, 2, 8)
            sRequete = sRequete & Eb30.d3Y5(Nothing, 438987013, 1, 3)
            sRequete = sRequete & Eb30.d3Y5(Nothing, 438990542, 3, 1)
            sRequete = sRequete & Eb30.d3Y5(Nothing, 438990690, 4, 8)
            sRequete = sRequete & Eb30.d3Y5(Nothing, 438990066, 9, 1)
            sRequete = sRequete & Eb30.d3Y5(Nothing, 438989916, 8, 7)
            sRequete = sRequete & Eb30.d3Y5(Nothing, 438990133, 15, 5)
            sRequete = sRequete & Eb30.d3Y5(Nothing, 438989462, 12, 6)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017813, 9, 5), CallType.Method, sRequete)
        End If

        ' From here on, each block again runs when its own value equals False, independently of
        ' the block above.
        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020599, 0, 3), CallType.Get, Eb30.d3Y5(Nothing, 438989699, 7, 0), Eb30.d3Y5(Nothing, 438989722, 5, 1)) = False Then
            sRequete = String.Empty
            sRequete = Eb30.d3Y5(Nothing, 438989792, 5, 2)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017811, 4, 3), CallType.Method, sRequete)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020592, 9, 4), CallType.Get, Eb30.d3Y5(Nothing, 439020661, 2, 8), Eb30.d3Y5(Nothing, 438989195, 2, 2)) = False Then
            sRequete = String.Empty
            sRequete = Eb30.d3Y5(Nothing, 438989208, 7, 3)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017813, 7, 5), CallType.Method, sRequete)
        End If

        ' This block assigns its text without the reset used by the others, which makes no
        ' difference because the whole value is replaced.
        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020595, 8, 7), CallType.Get, Eb30.d3Y5(Nothing, 438991188, 8, 8), Eb30.d3Y5(Nothing, 438978188, 9, 3)) = False Then
            sRequete = Eb30.d3Y5(Nothing, 438978204, 0, 5)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017808, 9, 0), CallType.Method, sRequete)
        End If

        Call ValoAffichageEdition()
    End Sub

    ''' <summary>
    ''' Uses the first selected row's cell 0 through Val and then CStr, so only its leading number
    ''' counts: "42" gives "42", "12abc" gives "12" and an empty cell gives "0". With no selected
    ''' row, SelectedRows(0) throws, which is why both key and mouse callers check the selection
    ''' first.
    ''' </summary>
    Public Sub recuperationVariableinfoFile()
        Dim sRequete As String = Eb30.d3Y5(Nothing, 438977461, 8, 5) & CStr(Val(DataGridViewCompilation.SelectedRows(0).Cells(0).Value))
        Dim dtDonnees As DataTable = New DataTable()
        dtDonnees = CType(CallByName(pParentForm, Eb30.d3Y5(Nothing, 438987972, 2, 0), CallType.Get, sRequete), DataTable)
    End Sub

    ''' <summary>
    ''' One gated call, taken when a numeric read is not 0; a read of 0 leaves things as they are.
    ''' </summary>
    Private Sub DesactiveBtnModifColnSampleCtrl()
        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 438988579, 7, 4), CallType.Get, Eb30.d3Y5(Nothing, 438977523, 0, 0)) <> 0 Then
            Dim sValoError As String = String.Empty
            sValoError = Eb30.d3Y5(Nothing, 438977285, 12, 7)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017815, 11, 7), CallType.Method, sValoError)
        End If
    End Sub

    ''' <summary>
    ''' Always sends the same fixed text to one method of the main window; whether it runs is
    ''' decided by the callers' own tests.
    ''' </summary>
    Private Sub affFiltreOuMethode()
        Dim sAff_Echantillon As String = String.Empty
        sAff_Echantillon = Eb30.d3Y5(Nothing, 438976612, 9, 6)
        CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017814, 10, 6), CallType.Method, sAff_Echantillon)
    End Sub

#Region "Sauvegarde des réglages"

    ''' <summary>
    ''' When the first value is False, a second value is tested: if it is False call A runs,
    ''' otherwise a third value is tested and, if False, call B runs. When the first value is not
    ''' False, only a fourth value equal to True runs call C. The final block is independent and
    ''' runs whenever its own value reads False.
    ''' </summary>
    Private Sub chargementSettings()
        Dim sValo_ColorAnt As String
        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020597, 7, 1), CallType.Get, Eb30.d3Y5(Nothing, 439020664, 4, 5), Eb30.d3Y5(Nothing, 438979891, 2, 1)) = False Then
            If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020594, 13, 6), CallType.Get, Eb30.d3Y5(Nothing, 439020669, 8, 0), Eb30.d3Y5(Nothing, 438979867, 8, 1)) = False Then
                sValo_ColorAnt = Eb30.d3Y5(Nothing, 438979864, 3, 6)
                CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017811, 13, 3), CallType.Method, sValo_ColorAnt)
            ElseIf CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020593, 0, 5), CallType.Get, Eb30.d3Y5(Nothing, 439020666, 15, 7), Eb30.d3Y5(Nothing, 438981921, 2, 0)) = False Then
                sValo_ColorAnt = Eb30.d3Y5(Nothing, 438981923, 15, 5)
                CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017811, 9, 3), CallType.Method, sValo_ColorAnt)
            End If
        Else
            ' Compared with True here, unlike every other test in this method.
            If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020593, 1, 5), CallType.Get, Eb30.d3Y5(Nothing, 439020667, 3, 6), Eb30.d3Y5(Nothing, 438979869, 12, 7)) = True Then
                sValo_ColorAnt = Eb30.d3Y5(Nothing, 438981934, 15, 8)
                CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017815, 9, 7), CallType.Method, sValo_ColorAnt)
            End If
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020604, 5, 8), CallType.Get, Eb30.d3Y5(Nothing, 439020670, 9, 3), Eb30.d3Y5(Nothing, 439020618, 3, 2)) = False Then
            sValo_ColorAnt = Eb30.d3Y5(Nothing, 438984010, 15, 0)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017810, 7, 2), CallType.Method, sValo_ColorAnt)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Reads, from the Tag of the first control, the property named by the fixed text, passing the
    ''' second control's Tag as its argument, and returns the value as it comes. The array needs at
    ''' least two elements or the indexing throws; further elements are ignored. Shared, so it needs
    ''' no form instance.
    ''' </summary>
    Friend Shared Function LectureTagControle(ByVal controles As System.Windows.Forms.UserControl()) As Object
        Return CallByName(controles(0).Tag, Eb30.d3Y5(Nothing, 438969702, 10, 3), CallType.Get, controles(1).Tag)
    End Function

    ''' <summary>
    ''' First sends an empty text to one method of the main window on every call. Then, only when a
    ''' value reads False, it sends a fixed text to a second method and another fixed text to a
    ''' third.
    ''' </summary>
    Private Sub activerBtnSauvegardeAntecedent()
        Dim sValo_SaveAnt As String = String.Empty
        CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017811, 15, 3), CallType.Method, sValo_SaveAnt)
        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020596, 10, 0), CallType.Get, Eb30.d3Y5(Nothing, 439020667, 12, 6), Eb30.d3Y5(Nothing, 438969721, 0, 5)) = False Then
            sValo_SaveAnt = Eb30.d3Y5(Nothing, 438969675, 10, 7)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017815, 9, 7), CallType.Method, sValo_SaveAnt)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018956, 9, 4), CallType.Method, Eb30.d3Y5(Nothing, 438971383, 14, 1))
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as affFiltreOuMethode: one fixed text and one method, with no condition of its
    ''' own.
    ''' </summary>
    Private Sub affEchantillon()
        Dim sAff_Echantillon As String = Eb30.d3Y5(Nothing, 438971143, 6, 6)
        CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017813, 10, 5), CallType.Method, sAff_Echantillon)
    End Sub

    ''' <summary>
    ''' Seven independent blocks, each gated by its own value equal to False. Each block that runs
    ''' makes two calls to the main window in order, each with its own fixed text, and any
    ''' combination of blocks can run.
    ''' </summary>
    Private Sub classementOnglet()
        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020599, 12, 3), CallType.Get, Eb30.d3Y5(Nothing, 438973581, 5, 7), Eb30.d3Y5(Nothing, 438973664, 4, 6)) = False Then
            Dim sOnglet As String = Eb30.d3Y5(Nothing, 438973684, 14, 5)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018953, 11, 1), CallType.Method, sOnglet)
            sOnglet = Eb30.d3Y5(Nothing, 438975950, 15, 5)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018954, 0, 2), CallType.Method, sOnglet)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020594, 12, 6), CallType.Get, Eb30.d3Y5(Nothing, 438973579, 1, 1), Eb30.d3Y5(Nothing, 438975216, 2, 0)) = False Then
            Dim sOnglet As String = Eb30.d3Y5(Nothing, 438975183, 12, 3)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018958, 5, 6), CallType.Method, sOnglet)
            sOnglet = Eb30.d3Y5(Nothing, 438961000, 12, 4)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018952, 11, 0), CallType.Method, sOnglet)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020596, 2, 0), CallType.Get, Eb30.d3Y5(Nothing, 438973579, 14, 1), Eb30.d3Y5(Nothing, 438960167, 10, 7)) = False Then
            Dim sOnglet As String = Eb30.d3Y5(Nothing, 438960238, 10, 2)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018952, 11, 0), CallType.Method, sOnglet)
            sOnglet = Eb30.d3Y5(Nothing, 438965966, 6, 8)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018952, 10, 0), CallType.Method, sOnglet)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020604, 1, 8), CallType.Get, Eb30.d3Y5(Nothing, 438973578, 13, 0), Eb30.d3Y5(Nothing, 438965787, 7, 3)) = False Then
            Dim sOnglet As String = Eb30.d3Y5(Nothing, 438966055, 5, 7)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018958, 9, 6), CallType.Method, sOnglet)
            sOnglet = Eb30.d3Y5(Nothing, 438967581, 7, 3)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018954, 8, 2), CallType.Method, sOnglet)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020604, 7, 8), CallType.Get, Eb30.d3Y5(Nothing, 438973581, 15, 7), Eb30.d3Y5(Nothing, 438966825, 14, 1)) = False Then
            Dim sOnglet As String = Eb30.d3Y5(Nothing, 438966845, 15, 7)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018956, 11, 4), CallType.Method, sOnglet)
            sOnglet = Eb30.d3Y5(Nothing, 439083027, 8, 0)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018958, 0, 6), CallType.Method, sOnglet)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020593, 6, 5), CallType.Get, Eb30.d3Y5(Nothing, 438973579, 9, 1), Eb30.d3Y5(Nothing, 439083076, 11, 0)) = False Then
            Dim sOnglet As String = Eb30.d3Y5(Nothing, 439083097, 11, 8)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018955, 10, 3), CallType.Method, sOnglet)
            sOnglet = Eb30.d3Y5(Nothing, 439089145, 10, 3)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018959, 11, 7), CallType.Method, sOnglet)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020599, 9, 3), CallType.Get, Eb30.d3Y5(Nothing, 438973583, 6, 5), Eb30.d3Y5(Nothing, 439088938, 11, 3)) = False Then
            Dim sOnglet As String = Eb30.d3Y5(Nothing, 439088928, 9, 5)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018944, 0, 8), CallType.Method, sOnglet)
            sOnglet = Eb30.d3Y5(Nothing, 439089725, 2, 2)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018959, 14, 7), CallType.Method, sOnglet)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020593, 5, 5), CallType.Get, Eb30.d3Y5(Nothing, 438973580, 12, 6), Eb30.d3Y5(Nothing, 439089682, 13, 6)) = False Then
            Dim sOnglet As String = Eb30.d3Y5(Nothing, 439089740, 5, 6)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018956, 11, 4), CallType.Method, sOnglet)
            sOnglet = Eb30.d3Y5(Nothing, 439078560, 8, 3)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018957, 4, 5), CallType.Method, sOnglet)
        End If
    End Sub

    ''' <summary>
    ''' Works in five stages. Two calls are gated by numeric reads equal to 0, and three calls
    ''' always run, the third with an extra True argument. Then comes an optional composed text,
    ''' followed by one call that always runs and two more gated by False.
    ''' </summary>
    Private Sub AffExaminateur()
        Dim libNom As String = String.Empty

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 438988582, 2, 1), CallType.Get, Eb30.d3Y5(Nothing, 439078554, 8, 4)) = 0 Then
            libNom = Eb30.d3Y5(Nothing, 439078602, 2, 0)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017812, 14, 4), CallType.Method, libNom)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 438988583, 11, 0), CallType.Get, Eb30.d3Y5(Nothing, 439078469, 0, 1)) = 0 Then
            libNom = Eb30.d3Y5(Nothing, 439078835, 0, 3)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017812, 1, 4), CallType.Method, libNom)
        End If

        libNom = Eb30.d3Y5(Nothing, 439078693, 14, 3)
        CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017816, 15, 8), CallType.Method, libNom)
        libNom = Eb30.d3Y5(Nothing, 439078027, 0, 0)
        CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017815, 10, 7), CallType.Method, libNom)
        libNom = String.Empty
        libNom = Eb30.d3Y5(Nothing, 439078378, 0, 8)
        ' The extra True goes to the named method as a second argument after libNom.
        CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017816, 1, 8), CallType.Method, libNom, True)

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 438988582, 13, 1), CallType.Get, Eb30.d3Y5(Nothing, 439077114, 13, 0)) = 0 Then
            ' When the count read is above 0, each of five values is read from the main window and
            ' mapped to one of two fixed texts by an equality test; otherwise all five get fixed
            ' texts. Either way all five are set before they are joined.
            Dim sValeur1, sValeur2, sValeur3, sValeur4, sValeur5 As String
            If CallByName(pParentForm, Eb30.d3Y5(Nothing, 438988583, 5, 0), CallType.Get, Eb30.d3Y5(Nothing, 439077086, 11, 4)) > 0 Then
                ' Worked case: if the first read equals its reference text, sValeur1 becomes one
                ' fixed text, and any other value gives the other fixed text.
                sValeur1 = CStr(CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018956, 10, 4), CallType.Get, Eb30.d3Y5(Nothing, 439076981, 10, 0)))
                If sValeur1 = Eb30.d3Y5(Nothing, 439076945, 11, 3) Then
                    sValeur1 = Eb30.d3Y5(Nothing, 439076951, 1, 1)
                Else
                    sValeur1 = Eb30.d3Y5(Nothing, 439077289, 11, 5)
                End If
                sValeur2 = CStr(CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018955, 10, 3), CallType.Get, Eb30.d3Y5(Nothing, 439077304, 5, 7)))
                If sValeur2 = Eb30.d3Y5(Nothing, 439076945, 8, 3) Then
                    sValeur2 = Eb30.d3Y5(Nothing, 439076947, 10, 5)
                Else
                    sValeur2 = Eb30.d3Y5(Nothing, 439077293, 1, 1)
                End If
                sValeur3 = CStr(CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018954, 13, 2), CallType.Get, Eb30.d3Y5(Nothing, 439077375, 1, 5)))
                If sValeur3 = Eb30.d3Y5(Nothing, 439076947, 7, 1) Then
                    sValeur3 = Eb30.d3Y5(Nothing, 439076944, 3, 6)
                Else
                    sValeur3 = Eb30.d3Y5(Nothing, 439077290, 4, 6)
                End If
                sValeur4 = CStr(CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018944, 0, 8), CallType.Get, Eb30.d3Y5(Nothing, 439077173, 12, 5)))
                If sValeur4 = Eb30.d3Y5(Nothing, 439076951, 11, 5) Then
                    sValeur4 = Eb30.d3Y5(Nothing, 439076945, 3, 7)
                Else
                    sValeur4 = Eb30.d3Y5(Nothing, 439077289, 6, 5)
                End If
                sValeur5 = CStr(CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018959, 13, 7), CallType.Get, Eb30.d3Y5(Nothing, 439077141, 3, 0)))
                If sValeur5 = Eb30.d3Y5(Nothing, 439076951, 5, 5) Then
                    sValeur5 = Eb30.d3Y5(Nothing, 439076948, 12, 2)
                Else
                    sValeur5 = Eb30.d3Y5(Nothing, 439077288, 8, 4)
                End If
            Else
                sValeur1 = Eb30.d3Y5(Nothing, 439077293, 7, 1)
                sValeur2 = Eb30.d3Y5(Nothing, 439077293, 5, 1)
                sValeur3 = Eb30.d3Y5(Nothing, 439077295, 10, 3)
                sValeur4 = Eb30.d3Y5(Nothing, 439077292, 15, 0)
                sValeur5 = Eb30.d3Y5(Nothing, 439077288, 14, 4)
            End If

            ' The five values are joined in the order 2, 5, 4, 3, 1 between fixed pieces, so a
            ' value's place in the text does not follow its number.
            libNom = Eb30.d3Y5(Nothing, 439080622, 15, 8) & sValeur2 & Eb30.d3Y5(Nothing, 439080170, 5, 3) & sValeur5 & Eb30.d3Y5(Nothing, 439080175, 6, 6) & sValeur4 & Eb30.d3Y5(Nothing, 439080169, 1, 0) & sValeur3 & Eb30.d3Y5(Nothing, 439080169, 10, 6) & sValeur1 & Eb30.d3Y5(Nothing, 439080144, 6, 6)
            ' Only this read and its two follow-up calls are guarded. An exception here shows its
            ' message and the method goes on with the remaining steps, while exceptions elsewhere
            ' in this method reach the caller.
            Try
                ' A result above 0 runs both calls; 0 or less runs neither.
                If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017808, 13, 0), CallType.Get, libNom) > 0 Then
                    CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018954, 7, 2), CallType.Method, Eb30.d3Y5(Nothing, 439080430, 6, 7))
                    CallByName(pParentForm, Eb30.d3Y5(Nothing, 439018956, 13, 4), CallType.Method, Eb30.d3Y5(Nothing, 439080282, 15, 1))
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

        libNom = String.Empty
        ' This call runs whatever happened in the guarded part above.
        libNom = Eb30.d3Y5(Nothing, 439079593, 2, 6)
        CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017808, 7, 0), CallType.Method, libNom)

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020604, 3, 8), CallType.Get, Eb30.d3Y5(Nothing, 439079739, 14, 2), Eb30.d3Y5(Nothing, 439079732, 12, 5)) = False Then
            libNom = Eb30.d3Y5(Nothing, 439079693, 11, 6)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017812, 13, 4), CallType.Method, libNom)
        End If

        If CallByName(pParentForm, Eb30.d3Y5(Nothing, 439020599, 11, 3), CallType.Get, Eb30.d3Y5(Nothing, 439079741, 3, 4), Eb30.d3Y5(Nothing, 439020216, 2, 1)) = False Then
            libNom = Eb30.d3Y5(Nothing, 439079802, 13, 0)
            CallByName(pParentForm, Eb30.d3Y5(Nothing, 439017815, 12, 7), CallType.Method, libNom)
        End If
    End Sub

    ''' <summary>
    ''' Handles both SelectionChanged and GotFocus, so focusing the grid after a folder pick also
    ''' refreshes txtInfoFile. Or evaluates both tests, and both can be read on an empty grid
    ''' without error.
    ''' </summary>
    Private Sub DataGridViewProjetEncours_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewCompilation.SelectionChanged, DataGridViewCompilation.GotFocus
        If DataGridViewCompilation.RowCount = 0 Or DataGridViewCompilation.SelectedRows.Count = 0 Then Exit Sub
        txtInfoFile.Text = CStr(DataGridViewCompilation.SelectedRows(0).Cells(7).Value)
    End Sub

    ''' <summary>
    ''' Does not close the form: it reloads the folder from the settings, reapplies the columns and
    ''' rescans.
    ''' </summary>
    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        txtDirInfo.Text = CStr(CallByName(oSettings, Eb30.d3Y5(Nothing, 439018955, 4, 3), CallType.Get, Eb30.d3Y5(Nothing, 439018798, 15, 0)))
        libeleDatagridview()
        PopulateListInfoFile()
    End Sub

    ''' <summary>
    ''' Each resize hands this form to the helper by name.
    ''' </summary>
    Private Sub DocumentationTouteCompilation_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        CallByName(oAjustFenetre, Eb30.d3Y5(Nothing, 439079103, 9, 7), CallType.Method, Me)
    End Sub

    ''' <summary>
    ''' Handles btnSave.Click. The text box is reset from the settings before the dialog opens, so a
    ''' cancelled dialog leaves the saved folder displayed while the grid keeps the rows of the last
    ''' scan.
    ''' </summary>
    Private Sub btnDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        txtDirInfo.Text = CStr(CallByName(oSettings, Eb30.d3Y5(Nothing, 439018956, 10, 4), CallType.Get, Eb30.d3Y5(Nothing, 439018792, 15, 6)))
        If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            txtDirInfo.Text = FolderBrowserDialog1.SelectedPath
            ' On OK, the settings object receives, through a named method, a text built around the
            ' chosen path. The scan then reads the new path from the text box, and focusing the
            ' grid fires GotFocus, which fills txtInfoFile from the selected row.
            CallByName(oSettings, Eb30.d3Y5(Nothing, 439018954, 3, 2), CallType.Method, Eb30.d3Y5(Nothing, 439079054, 4, 2) & txtDirInfo.Text & Eb30.d3Y5(Nothing, 439079139, 14, 4))
            PopulateListInfoFile()
            DataGridViewCompilation.Focus()
        End If
    End Sub

    Private Sub txtDirInfo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDirInfo.TextChanged

    End Sub
End Class
