' Main patient window: it lists patients in a grid bound to a dataset table and routes every menu
' item and toolbar button to a few shared helpers. Each helper reads the patient ID from column 0
' of the grid's current row. From there it opens the shared frmPatientEdit instance in add, edit
' or delete mode, or the ECG list, or the SD list. On load the form checks files, picks a
' language, runs the GDT step and then fills the list. PatientList_Refresh is Public, so code
' outside this form can refill the grid and re-sync which commands are enabled.
Imports System.IO

Public Class frmPatientList

    '***************************************************
    ' Programmname  : ECGViewer
    ' Funktion      : Hauptbildschirm der Software
    ' Datum         : 203-12-12
    ' Version       : 1.0
    ' Bemerkung     : Einfache Anzeige einkanalger .ecg-Dateien
    '                 des Omron HCG-801
    '               :
    '***************************************************

    Public Sub New()
        ' Diese Methode wird vom Windows Form-Designer benötigt.
        UpdateSettings()
        ' Settings and language are set up before InitializeComponent, so none of this form's
        ' designer-created controls exist yet while these two calls run.
        LanguageSet() 'Default-Sprache Deutsch setzen
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Every quit path in this form, including failed startup checks, goes through this single
    ''' Close call.
    ''' </summary>
    Private Sub Application_Quit()

        'Programm beenden
        Me.Close()

    End Sub

    ''' <summary>
    ''' The ECG list opens for the grid's current row, not for e.RowIndex, so the row that is
    ''' already selected decides which patient is shown.
    ''' </summary>
    Private Sub grdPatients_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdPatients.CellDoubleClick

        'EKGs anzeigen
        ECGList_Show()

    End Sub

    Private Sub grdPatients_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdPatients.KeyDown

        'Enter gedrückt. EKGs anzeigen
        If e.KeyCode = Keys.Enter Then
            ECGList_Show()
            ' Marking the key handled stops the grid's own Enter handling, which would otherwise
            ' move the selection to the next row.
            e.Handled = True
        End If

    End Sub

    Private Sub PatientList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Es konnten nhct alle Dateien kopiert werden
        If Not ApplicationFilesCheck() Then
            Application_Quit()
            Exit Sub
        End If

        'Enthält Sprach-DLL weitere Informationen?
        Dim bQuit As Boolean = LanguageSelect(True)

        'Esfehlen Sprach-Dateien: Programm beenden
        If bQuit Then
            Application_Quit()
            Exit Sub
        End If

        'Ggf. GDT ausführen
        AX_GDTLoad()

        'Patientenliste anzeigen
        PatientList_Refresh()

        'Spalten formatieren
        grdPatients.Columns(0).Width = 30
        ' The widths are set after the fill and assume the grid has at least four columns.
        grdPatients.Columns(3).Width = 80
        ' The form is raised after all load steps have run.
        Me.Activate()
        Me.BringToFront()

    End Sub

    ''' <summary>
    ''' The default frmPatientEdit instance is reused, with blank fields, today's date as the
    ''' birthday, editable fields and an empty ID label.
    ''' </summary>
    Private Sub Patient_Add()

        'Neuen Patienten anlegen
        With frmPatientEdit

            .myFather = Me
            .picCaption.Image = .ImageListCaption.Images("admin_add_48.png")
            .lblPatientCaption.Text = ResourceStringGet("txtPatientAdd")
            .Text = .lblPatientCaption.Text

            .lblPatientIDValue.Text = ""
            .txtPatientForename.Text = ""
            .txtPatientSurname.Text = ""
            .dtpPatientBirthday.Value = Date.Now
            .LockFields(False)
            .btnSave.Text = ResourceStringGet("txtSave")

            ' The form opens modelessly with this form as owner, so Patient_Add returns at once
            ' without waiting for the user to save.
            .Show(Me)
            .txtPatientForename.Focus()

        End With

    End Sub

    ''' <summary>
    ''' This is the same setup as Patient_Add, but the fields come from the database record of the
    ''' selected row.
    ''' </summary>
    Private Sub Patient_Edit()

        'Patient bearbeiten
        If grdPatients.RowCount < 1 Then Exit Sub

        Dim iID As Integer
        Dim tP As t_Patient

        'ID und Daten ermitteln
        iID = CType(grdPatients.CurrentRow.Cells(0).Value, Integer)
        ' If Patient_GetFromDB returns False for this ID, no edit window opens.
        If Not Patient_GetFromDB(iID, tP) Then
            Exit Sub
        End If

        'Patient bearbeiten
        With frmPatientEdit

            .myFather = Me
            .picCaption.Image = .ImageListCaption.Images("admin_edit_48.png")
            .lblPatientCaption.Text = ResourceStringGet("txtPatientEdit")
            .Text = .lblPatientCaption.Text

            .lblPatientIDValue.Text = CStr(tP.ID)
            .txtPatientForename.Text = tP.Forename
            .txtPatientSurname.Text = tP.Surname
            .dtpPatientBirthday.Value = tP.Birthday
            .LockFields(False)
            .btnSave.Text = ResourceStringGet("txtSave")

            .Show(Me)
            .txtPatientForename.Focus()

        End With

    End Sub

    ''' <summary>
    ''' This reuses the edit form as a confirmation view for deletion.
    ''' </summary>
    Private Sub Patient_Delete()

        'Patient löschen
        If grdPatients.RowCount < 1 Then Exit Sub

        Dim iID As Integer
        Dim tP As t_Patient

        'ID und Daten ermitteln
        iID = CType(grdPatients.CurrentRow.Cells(0).Value, Integer)
        If Not Patient_GetFromDB(iID, tP) Then
            Exit Sub
        End If

        'Patient löschen
        With frmPatientEdit

            .myFather = Me
            .picCaption.Image = .ImageListCaption.Images("admin_del_48.png")
            .lblPatientCaption.Text = ResourceStringGet("txtPatientDelete")
            .Text = .lblPatientCaption.Text

            .lblPatientIDValue.Text = CStr(tP.ID)
            .txtPatientForename.Text = tP.Forename
            .txtPatientSurname.Text = tP.Surname
            .dtpPatientBirthday.Value = tP.Birthday
            ' LockFields is called here without the False argument that the add and edit paths
            ' pass, and the save button is relabelled with the delete text.
            .LockFields()
            .btnSave.Text = ResourceStringGet("txtDelete")

            .Show(Me)
            .txtPatientForename.Focus()

        End With

    End Sub

    ''' <summary>
    ''' Refills the Patient table from the database through the table adapter. The grid shows the
    ''' result, and commands that need a selected patient are enabled only when the grid has rows.
    ''' The Add and homepage buttons are left untouched.
    ''' </summary>
    Public Sub PatientList_Refresh()

        'Alle Patienten aus DB anzeigen
        Me.PatientTableAdapter.Fill(Me.ECGViewerDataSet.Patient)

        'Anzahl anzeigen
        Dim bEnable As Boolean

        ' The status text is the grid row count followed by a localized word; with 3 rows it reads
        ' "3" plus that text.
        Me.StatusStrip1.Items("ToolStripStatusLabelPatients").Text = CStr(Me.grdPatients.RowCount) & " " & ResourceStringGet("statPatients")

        'Buttons und menüpunkte zur Bearbeitung etc. freischalten
        bEnable = Me.grdPatients.RowCount > 0
        ' With 0 rows, bEnable is False, so all eight edit, delete, ECG and SD commands below are
        ' disabled.
        Me.ToolStripButton1.Enabled = bEnable
        Me.ToolStripButton2.Enabled = bEnable
        Me.ToolStripButton8.Enabled = bEnable
        Me.ToolStripButton9.Enabled = bEnable
        Me.ShowECGsToolStripMenuItem.Enabled = bEnable
        Me.EditToolStripMenuItem.Enabled = bEnable
        Me.DeleteToolStripMenuItem.Enabled = bEnable
        Me.SDToPatientToolStripMenuItem.Enabled = bEnable

    End Sub

    Private Sub SDList_Show()

        ' Only the row count is checked here; ECGList_Show also checks that CurrentRow is set.
        If grdPatients.RowCount < 1 Then Exit Sub

        Dim iID As Integer

        'ID ermitteln
        iID = CType(grdPatients.CurrentRow.Cells(0).Value, Integer)

        'SDs auflisten
        frmSDList.LoadForm(iID)
        ' LoadForm receives the patient ID before the window is shown.
        frmSDList.Show(Me)

    End Sub

    Private Sub ECGList_Show()

        'EKG-Liste anzeigen
        If grdPatients.RowCount < 1 OrElse grdPatients.CurrentRow Is Nothing Then Exit Sub

        Dim iID As Integer
        iID = CType(grdPatients.CurrentRow.Cells(0).Value, Integer)

        With frmECGList

            ' The list window is shown first and then filled with all ECGs for this patient ID.
            .Show(Me)
            .ECG_ShowAll(iID, True)

        End With

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        'Applkation verlassen
        Application_Quit()

    End Sub

    Private Sub ShowECGsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowECGsToolStripMenuItem.Click

        'Zeige alle EKGs des Patienten an
        ECGList_Show()

    End Sub

    Private Sub AddToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToolStripMenuItem.Click

        'Patienten hinzufügen
        Patient_Add()

    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click

        'Patienten bearbeiten
        Patient_Edit()

    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click

        'Patienten löschen
        Patient_Delete()

    End Sub

    Private Sub SDToPatientToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SDToPatientToolStripMenuItem.Click

        'Zeige alle SD-Karten an, die zu diesem Patienten gehören
        SDList_Show()

    End Sub

    ''' <summary>
    ''' The False argument marks the call as coming from the menu rather than from startup; a True
    ''' result still ends the program.
    ''' </summary>
    Private Sub LanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageToolStripMenuItem.Click

        'Sprache wählen
        If LanguageSelect(False) Then
            Application_Quit()
            Exit Sub
        End If

    End Sub

    Private Sub OMRONWebseiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OMRONWebseiteToolStripMenuItem.Click

        'OMRON-Homapage im Browser öffnen
        Dim sLink As String = ResourceStringGet("LinkOmronHomepage")
        ' An empty or whitespace-only resource string means no browser is started.
        If Not sLink.Trim = "" Then
            Process.Start(sLink)
        End If

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        'Über-Fenster anzeigen
        frmAboutECGViewer.Show(Me)

    End Sub

    'Quick-Buttons
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click

        'Programm beenden
        Application_Quit()

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        'EKGs eine Patienten anzeigen
        ECGList_Show()

    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click

        'Patienten hinzufügen
        Patient_Add()

    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click

        'Patienten bearbeiten
        Patient_Edit()

    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click

        'Patienten löschen
        Patient_Delete()

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        'Zeige alle SD-Karten an, die zu diesem Patienten gehören
        SDList_Show()

    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click

        'OMRON-Homapage im Browser öffnen
        Dim sLink As String = ResourceStringGet("LinkOmronHomepage")
        ' This is the same link handling as the Omron homepage menu item.
        If Not sLink.Trim = "" Then
            Process.Start(sLink)
        End If

    End Sub

    Private Sub HandbuchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HandbuchToolStripMenuItem.Click

        Dim sFile As String

        ' The language name is compared case-insensitively with "german"; any other language, for
        ' example "english" or "french", gets the English manual.
        If LanguageGet.ToLower = "german" Then
            ' DirApplicationHelp is joined directly to the file name, so its result must end with
            ' a path separator.
            sFile = DirApplicationHelp() & "ECGViewer_de.pdf"
        Else
            sFile = DirApplicationHelp() & "ECGViewer_en.pdf"
        End If

        If Not File.Exists(sFile) Then
            ' If the file is missing, a localized message is shown and nothing is opened;
            ' otherwise the shell opens the PDF with its associated program.
            MessageBox.Show(ResourceStringGet("ErrorFileNotFound"), modCommon.cMsgCaption)
        Else
            System.Diagnostics.Process.Start(sFile)
        End If

    End Sub

    Private Sub grdPatients_CellContentClick(sender As System.Object, e As DataGridViewCellEventArgs) Handles grdPatients.CellContentClick

    End Sub
End Class
