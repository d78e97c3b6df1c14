Option Strict On
Option Explicit On

Public Class frmPatientEdit
    '--------------------------------------------------------------------------------
    ' Patient anlegen, bearbeiten oder löschen; frmPatientList füllt die Felder
    '-----------------------------------------------------------------------------

    ''' <summary>
    ''' The patient list that opened the form; it is refreshed after saving.
    ''' </summary>
    Public myFather As frmPatientList

    Private mLocked As Boolean

    Public Sub New()
        modSettings.LanguageSet()
        InitializeComponent()
    End Sub

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Felder sperren, der Patient wird nur gezeigt und
    '                   mit btnSave gelöscht; False gibt sie wieder frei
    ' Parameter:        bLock
    ' Rückgabewert:     kein
    '----------------------------------------------------------------------
    Public Sub LockFields(Optional bLock As Boolean = True)
        mLocked = bLock
        Me.txtPatientForename.ReadOnly = bLock
        Me.txtPatientSurname.ReadOnly = bLock
        Me.dtpPatientBirthday.Enabled = Not bLock
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim tPatient As modDatabase.t_Patient
        Dim bDone As Boolean

        tPatient.ID = CInt(Val(Me.lblPatientIDValue.Text))
        tPatient.Forename = Me.txtPatientForename.Text.Trim
        tPatient.Surname = Me.txtPatientSurname.Text.Trim
        tPatient.Birthday = Me.dtpPatientBirthday.Value

        If mLocked Then
            ' Deleting asks first; No leaves the form open.
            If MessageBox.Show(ResourceStringGet("msgAskAreYouSure"), modCommon.cMsgCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                Exit Sub
            End If
            bDone = modDatabase.Patient_DeleteFromDB(tPatient.ID)
        Else
            ' An empty ID label means a new patient.
            bDone = modDatabase.Patient_SaveToDB(tPatient, Me.lblPatientIDValue.Text = "")
        End If

        If bDone Then
            Me.myFather.PatientList_Refresh()
            Me.Close()
        End If
    End Sub
End Class
