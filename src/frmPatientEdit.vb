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
    '                   mit btnSave gelöscht
    ' Parameter:        kein
    ' Rückgabewert:     kein
    '----------------------------------------------------------------------
    Public Sub LockFields()
        mLocked = True
        Me.txtPatientForename.ReadOnly = True
        Me.txtPatientSurname.ReadOnly = True
        Me.dtpPatientBirthday.Enabled = False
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
