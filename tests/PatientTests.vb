Imports ECGViewerLight

''' <summary>Add, edit and delete a patient from the menu and the toolbar.</summary>
Public Class PatientTests

    ''' <summary>
    ''' Single throws when no edit form or several are open, so every click that should open one is
    ''' checked through this call.
    ''' </summary>
    Private Function EditForm() As frmPatientEdit
        Return Application.OpenForms.OfType(Of frmPatientEdit)().Single()
    End Function

    <Fact>
    Public Sub AddEditDeleteRefreshTheList()
        modCommon.ApplicationFilesCheck()
        Using oList As New frmPatientList
            oList.Show()
            ' The row count before adding is the baseline. Adding raises it by one and deleting
            ' brings it back, for example 4, then 5, then 4.
            Dim iCount As Integer = oList.grdPatients.RowCount

            oList.AddToolStripMenuItem.PerformClick()
            Dim oEdit As frmPatientEdit = EditForm()
            Assert.Equal("Patient hinzufügen", oEdit.lblPatientCaption.Text)
            oEdit.txtPatientForename.Text = "Karl"
            oEdit.txtPatientSurname.Text = "Zander"
            oEdit.dtpPatientBirthday.Value = New Date(1950, 1, 2)
            ' Saving disposes the edit form and refreshes the list and its status text, for
            ' example to "5 Patienten".
            oEdit.btnSave.PerformClick()
            Assert.True(oEdit.IsDisposed)
            Assert.Equal(iCount + 1, oList.grdPatients.RowCount)
            Assert.Equal((iCount + 1) & " Patienten", oList.ToolStripStatusLabelPatients.Text)

            ' Other tests store patients too (such as Zweite), so the row is found by surname.
            oList.grdPatients.CurrentCell = oList.grdPatients.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(2).Value) = "Zander").Cells(0)
            ' Column 0 holds the patient ID, which the edit form opened by ToolStripButton8 shows
            ' again.
            Dim iID As Integer = CInt(oList.grdPatients.CurrentRow.Cells(0).Value)
            oList.ToolStripButton8.PerformClick()
            oEdit = EditForm()
            Assert.Equal(CStr(iID), oEdit.lblPatientIDValue.Text)
            oEdit.txtPatientForename.Text = "Karla"
            oEdit.btnSave.PerformClick()
            Dim tPatient As modDatabase.t_Patient
            ' The database is read directly. Only the forename was edited, so the birthday must be
            ' unchanged.
            Assert.True(modDatabase.Patient_GetFromDB(iID, tPatient))
            Assert.Equal("Karla", tPatient.Forename)
            Assert.Equal(New Date(1950, 1, 2), tPatient.Birthday)

            ' The refresh after saving selects the first row again.
            oList.grdPatients.CurrentCell = oList.grdPatients.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = iID).Cells(0)
            ' ToolStripButton9 opens the edit form for deleting: its fields are read-only, and
            ' Save asks before it deletes.
            oList.ToolStripButton9.PerformClick()
            oEdit = EditForm()
            Assert.True(oEdit.txtPatientSurname.ReadOnly)
            ' Answering No keeps the form open and the patient stored. Answering Yes deletes the
            ' patient and the list drops back to iCount.
            Answer("No")
            oEdit.btnSave.PerformClick()
            Assert.False(oEdit.IsDisposed)
            Assert.True(modDatabase.Patient_GetFromDB(iID, tPatient))
            Answer("Yes")
            oEdit.btnSave.PerformClick()
            Assert.False(modDatabase.Patient_GetFromDB(iID, tPatient))
            Assert.Equal(iCount, oList.grdPatients.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub DeletingPatientDeletesItsEcgs()
        Dim iID As Integer = PatientWithEcgs("Loesch", 2)
        Dim aECG() As modDatabase.t_PatientECG = Nothing
        ' PatientECG_GetAllFromDB returns how many ECGs the patient has. The count goes from 2 to
        ' 0 once the patient is deleted.
        Assert.Equal(2, modDatabase.PatientECG_GetAllFromDB(iID, aECG))
        Assert.True(modDatabase.Patient_DeleteFromDB(iID))
        Assert.Equal(0, modDatabase.PatientECG_GetAllFromDB(iID, aECG))
    End Sub
End Class
