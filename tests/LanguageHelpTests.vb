Imports System.Globalization
Imports ECGViewerLight

''' <summary>Language switch, the language check at start, manual and About box.</summary>
Public Class LanguageHelpTests

    <Fact>
    Public Sub SwitchAsksAndChangesTextsOfTheNextStart()
        ' Answer starts a thread that clicks the next message boxes, because the box that
        ' LanguageSelect shows blocks this call until it is clicked. With No, LanguageSelect
        ' returns False and the language stays "german".
        Answer("No")
        Assert.False(modSettings.LanguageSelect(False))
        Assert.Equal("german", modSettings.LanguageGet())
        Try
            ' Yes confirms the switch, and OK dismisses the notice that the program will now
            ' close. LanguageSelect then returns True and stores "english".
            Answer("Yes", "OK")
            Assert.True(modSettings.LanguageSelect(False))
            Assert.Equal("english", ECGViewerLight.My.Settings.Language)
            Assert.Contains("ECGViewer will now close", Messages.Last())
            ' Forms built after the switch get English texts and the English client width of 640.
            Using oForm As New frmPatientList
                Assert.Equal("&File", oForm.FileToolStripMenuItem.Text)
                Assert.Equal("Surname", oForm.SurnameDataGridViewTextBoxColumn.HeaderText)
                Assert.Equal(640, oForm.ClientSize.Width)
            End Using
            Using oSingle As New frmECGSingle
                Assert.Equal("6.25 mm/s", oSingle.ToolStripMenuItemScale14.Text)
                Assert.Equal("Return", oSingle.ToolStripButtonReturn.ToolTipText)
            End Using
            ' CDbl reads the string with the current culture. Under English the period is the
            ' decimal separator, so the result is 6.25.
            Assert.Equal(6.25, CDbl("6.25"))
            Assert.Equal("Delete ECG", modSettings.ResourceStringGet("ECGDelete"))
        Finally
            ' The Finally block stores "german" again and applies it with LanguageSet, even when
            ' an assertion fails, because the other tests expect German texts.
            ECGViewerLight.My.Settings.Language = "german"
            ECGViewerLight.My.Settings.Save()
            modSettings.LanguageSet()
        End Try
        ' Once LanguageSet has run, the UI culture is back to de-DE.
        Assert.Equal("de-DE", CultureInfo.CurrentUICulture.Name)
    End Sub

    <Fact>
    Public Sub EnglishWithoutItsLanguageFileEndsTheStart()
        Dim sFile As String = modCommon.DirApplication() & "en\ECGViewer.resources.dll"
        ' With "german" set, the start check passes and returns False. With "english" set but no
        ' English resource file, it returns True after an OK message that names the missing file.
        Assert.False(modSettings.LanguageSelect(True))
        ECGViewerLight.My.Settings.Language = "english"
        File.Move(sFile, sFile & ".off")
        Try
            Answer("OK")
            Assert.True(modSettings.LanguageSelect(True))
            Assert.Contains("ECGViewer.resources.dll", Messages.Last())
        Finally
            File.Move(sFile & ".off", sFile)
            ECGViewerLight.My.Settings.Language = "german"
        End Try
    End Sub

    <Fact>
    Public Sub MissingManualIsReportedAndAboutShowsVersion()
        Dim sManual As String = modCommon.DirApplicationHelp() & "ECGViewer_de.pdf"
        Assert.True(File.Exists(sManual))
        ' The manual is moved aside, not deleted, so the Finally block can put it back.
        File.Move(sManual, sManual & ".off")
        Using oForm As New frmPatientList
            Try
                Answer("OK")
                oForm.HandbuchToolStripMenuItem.PerformClick()
                ' Answer joins the message box's private string fields with "|", so the German
                ' text is the part that starts with "Die".
                Assert.Equal("Die Datei wurde nicht gefunden.", Messages.Last().Split("|"c).First(Function(s) s.StartsWith("Die")))
            Finally
                File.Move(sManual & ".off", sManual)
            End Try
            oForm.Show()
            oForm.AboutToolStripMenuItem.PerformClick()
            ' Single fails the test unless exactly one About box is open.
            Dim oAbout As frmAboutECGViewer = Application.OpenForms.OfType(Of frmAboutECGViewer)().Single()
            Assert.Equal("Version 2.0.0.0", oAbout.lblVersion.Text)
            Assert.Equal("ECGViewer", oAbout.lblProductName.Text)
            ' OK closes the About box and disposes it.
            oAbout.btnOK.PerformClick()
            Assert.True(oAbout.IsDisposed)
        End Using
    End Sub
End Class
