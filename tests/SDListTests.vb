Imports ECGViewerLight

''' <summary>SD card list, save and return, and the GDT file it writes.</summary>
Public Class SDListTests

    ''' <summary>
    ''' Rebuilds the card folder from scratch with three .ecg files whose head times are out of
    ''' order (b newest, then a, then c oldest) and one text file that the list has to skip.
    ''' </summary>
    Private Function CardFolder() As String
        Dim sFolder As String = Path.Combine(modCommon.DirApplication().TrimEnd("\"c), "card")
        ' Files left over from an earlier test are removed, so the counts below hold.
        If Directory.Exists(sFolder) Then Directory.Delete(sFolder, True)
        EcgFileWrite(sFolder, "a.ecg", 1765000000, "Sinus", 70)
        EcgFileWrite(sFolder, "b.ecg", 1766000000, "Arrhythmie", 90)
        EcgFileWrite(sFolder, "c.ecg", 1764000000, "Sinus", 65)
        File.WriteAllText(Path.Combine(sFolder, "notes.txt"), "no ECG")
        Return sFolder
    End Function

    <Fact>
    Public Sub ListsNewestFirstAndSelectsAllOrNone()
        Dim iID As Integer = PatientWithEcgs("Karte", 0)
        ECGViewerLight.My.Settings.SDPath = CardFolder()
        Using oSD As New frmSDList
            ' LoadForm receives the patient ID before the form is shown.
            oSD.LoadForm(iID)
            oSD.Show()
            ' There are three rows because notes.txt is not listed.
            Assert.Equal(3, oSD.gridECGFiles.RowCount)
            Assert.Equal("3 EKG-Dateien gefunden", oSD.ToolStripStatusLabel1.Text)
            ' Rows are sorted by head time, newest first: b (1766000000) comes first and c
            ' (1764000000) comes last.
            Assert.EndsWith("b.ecg", CStr(oSD.gridECGFiles.Rows(0).Cells("Filename").Value))
            Assert.EndsWith("c.ecg", CStr(oSD.gridECGFiles.Rows(2).Cells("Filename").Value))
            Assert.Equal(modDatabase.ECG_DateFromSeconds(1766000000), oSD.gridECGFiles.Rows(0).Cells("DateNTime").Value)
            Assert.Equal("Arrhythmie", oSD.gridECGFiles.Rows(0).Cells("Analysiscode").Value)

            ' Select all sets Checked on every row, and ToolStripButton6 clears it on every row.
            oSD.SelectAllToolStripMenuItem.PerformClick()
            Assert.All(oSD.gridECGFiles.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.True(CBool(r.Cells("Checked").Value)))
            oSD.ToolStripButton6.PerformClick()
            Assert.All(oSD.gridECGFiles.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.False(CBool(r.Cells("Checked").Value)))

            File.Delete(Path.Combine(ECGViewerLight.My.Settings.SDPath, "a.ecg"))
            ' Refresh reads the folder again, so the deleted a.ecg disappears and 2 rows remain.
            oSD.RefreshViewToolStripMenuItem.PerformClick()
            Assert.Equal(2, oSD.gridECGFiles.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAndReturnStoresBacksUpAndReportsInGdt()
        Dim iID As Integer = PatientWithEcgs("Sichern", 0)
        ECGViewerLight.My.Settings.SDPath = CardFolder()
        ' Old GER2EDV files are removed, so the first save writes .000 and the second writes .001.
        For Each sOld As String In Directory.GetFiles(modCommon.DirApplicationGDT(), "GER2EDV.*")
            File.Delete(sOld)
        Next
        Dim sBackup As String = CStr(modCommon.DirApplicationBackup(True))
        Dim iBackups As Integer = Directory.GetFiles(sBackup).Length

        ' Each pass uses a new form because saving disposes it. Rows 0 and 2 are b and c, so two
        ' passes store 2 × 2 = 4 ECGs.
        For iSave As Integer = 0 To 1
            Dim oSD As New frmSDList
            oSD.LoadForm(iID)
            oSD.Show()
            oSD.gridECGFiles.Rows(0).Cells("Checked").Value = True
            oSD.gridECGFiles.Rows(2).Cells("Checked").Value = True
            oSD.SaveAndReturnToolStripMenuItem.PerformClick()
            Assert.True(oSD.IsDisposed)
        Next

        Dim aECG() As modDatabase.t_PatientECG = Nothing
        Assert.Equal(4, modDatabase.PatientECG_GetAllFromDB(iID, aECG))
        ' The second stored ECG is expected to be b.ecg, its head beginning with the fields
        ' EcgFileWrite wrote, including 1766000000 as field 4.
        Assert.StartsWith("0/0/0/0/1766000000/", aECG(1).Head)
        Assert.Equal(3500, modZEDGraph.StringToPointPairList(aECG(1).Data, 1).Count)
        ' Each pass backs the checked files up, so at least two new files appear, and b.ecg is
        ' kept under a name ending "_b.ecg".
        Assert.True(Directory.GetFiles(sBackup).Length >= iBackups + 2)
        Assert.Contains(Directory.GetFiles(sBackup), Function(f) f.EndsWith("_b.ecg"))

        Dim aLines() As String = File.ReadAllLines(modCommon.DirApplicationGDT() & "GER2EDV.000")
        Assert.True(File.Exists(modCommon.DirApplicationGDT() & "GER2EDV.001"))
        ' A GDT line is a 3-digit length, a 4-digit field ID and the content. Here field 8000
        ' holds 6310, and the length is 3 + 4 + 4 + 2 for CRLF = 13.
        Assert.Equal("0138000631" & "0", aLines(0))
        ' Substring(3) drops the length. Field 3000 holds the ID, 3101 the surname, and 3103 the
        ' birthday as ddMMyyyy, so 17 May 1960 becomes 17051960.
        Assert.Contains("3000" & iID, aLines.Select(Function(l) l.Substring(3)))
        Assert.Contains("3101Sichern", aLines.Select(Function(l) l.Substring(3)))
        Assert.Contains("310317051960", aLines.Select(Function(l) l.Substring(3)))
        ' There is one 6305 line for each saved file, two in all.
        Assert.Equal(2, aLines.Count(Function(l) l.Substring(3, 4) = "6305" AndAlso l.EndsWith(".ecg")))
    End Sub

    <Fact>
    Public Sub GdtLinesAndRecordCountTheirBytes()
        Dim tPatient As modDatabase.t_Patient
        tPatient.ID = 12
        tPatient.Surname = "Größer"
        tPatient.Forename = "Ümit"
        tPatient.Birthday = New Date(2001, 12, 9)
        For Each sOld As String In Directory.GetFiles(modCommon.DirApplicationGDT(), "GER2EDV.*")
            File.Delete(sOld)
        Next
        modGDT.AX_GDTSave(tPatient, {"", "/card/x.ecg"})
        Dim aBytes() As Byte = File.ReadAllBytes(modCommon.DirApplicationGDT() & "GER2EDV.000")
        ' Code page 28591 is ISO-8859-1, with one byte per character, so ö, ß and Ü each count as
        ' one byte.
        Dim aLines() As String = Text.Encoding.GetEncoding(28591).GetString(aBytes).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        ' Each length field equals the characters plus 2 for CRLF. For example, "0153101Größer"
        ' has 13 characters, which gives 015.
        Assert.All(aLines, Sub(l) Assert.Equal(l.Length + 2, CInt(l.Substring(0, 3))))
        ' Field 8100 holds the byte count of the whole file as five digits.
        Assert.Equal("8100" & Format(aBytes.Length, "00000"), aLines(1).Substring(3))
        Assert.Equal("0153101Größer", aLines(4))
    End Sub
End Class
