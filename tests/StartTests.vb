Imports ECGViewerLight

''' <summary>Start, patient list, GDT import at start, exit.</summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartCreatesDatabaseAndShowsEmptyList()
        ' The database is deleted so that opening the list has to create a new one.
        File.Delete(modCommon.DirApplicationSystem() & "ECGViewer.mdb")
        ' A stale GER2EDV file is expected to be gone once the list has started.
        File.WriteAllText(modCommon.DirApplicationGDT() & "GER2EDV.007", "old")
        Using oForm As New frmPatientList
            oForm.Show()
            Assert.True(File.Exists(modCommon.DirApplicationSystem() & "ECGViewer.mdb"))
            Assert.False(File.Exists(modCommon.DirApplicationGDT() & "GER2EDV.007"))
            Assert.Equal(0, oForm.grdPatients.RowCount)
            Assert.Equal("0 Patienten", oForm.ToolStripStatusLabelPatients.Text)
            ' With no rows, ToolStripButton2 and Edit are disabled while Add stays enabled.
            Assert.False(oForm.ToolStripButton2.Enabled)
            Assert.False(oForm.EditToolStripMenuItem.Enabled)
            Assert.True(oForm.AddToolStripMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub StartImportsGdtRequestOfNewPatient()
        modCommon.ApplicationFilesCheck()
        ' Patient 9001 is removed first, so the import has to create it.
        modDatabase.Patient_DeleteFromDB(9001)
        Dim sRequest As String = modCommon.DirApplicationGDT() & "EDV2GER.001"
        ' The request, in ISO-8859-1, holds record type 6311, ID 9001 (field 3000), surname
        ' (3101), forename (3102) and birthday 02031955 (3103), which means 2 March 1955.
        File.WriteAllText(sRequest, "01380006311" & vbCrLf & "01430009001" & vbCrLf & "0153101Müller" & vbCrLf & "0133102Jörg" & vbCrLf & "017310302031955" & vbCrLf, Text.Encoding.GetEncoding(28591))
        Dim tPatient As modDatabase.t_Patient
        Using oForm As New frmPatientList
            oForm.Show()
            Assert.True(modDatabase.Patient_GetFromDB(9001, tPatient))
            Assert.Equal("Müller", tPatient.Surname)
            Assert.Equal("Jörg", tPatient.Forename)
            Assert.Equal(New Date(1955, 3, 2), tPatient.Birthday)
            ' The request file is removed after it has been imported.
            Assert.False(File.Exists(sRequest))
            Assert.Equal(oForm.grdPatients.RowCount & " Patienten", oForm.ToolStripStatusLabelPatients.Text)
            Assert.True(oForm.ToolStripButton2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub MissingComponentFileStopsStart()
        Dim sFile As String = modCommon.DirApplicationSystem() & "AX_GDT_1-1-0.dll"
        ' The component file is moved aside, so ApplicationFilesCheck returns False after an OK
        ' message that names it. The Finally block restores the file.
        File.Move(sFile, sFile & ".off")
        Try
            Answer("OK")
            Assert.False(modCommon.ApplicationFilesCheck())
            Assert.Contains("AX_GDT_1-1-0.dll", Messages.Last())
        Finally
            File.Move(sFile & ".off", sFile)
        End Try
    End Sub

    <Fact>
    Public Sub ExitClosesTheProgramWindow()
        Dim oForm As New frmPatientList
        oForm.Show()
        ' ToolStripButton6 ends the program, which disposes the list window.
        oForm.ToolStripButton6.PerformClick()
        Assert.True(oForm.IsDisposed)
    End Sub
End Class
