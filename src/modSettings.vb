Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.IO
Imports System.Threading

''' <summary>
''' Settings of the user and the language of the program: German (default) or English.
''' </summary>
Module modSettings

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Einstellungen einer früheren Version übernehmen
    ' Parameter:        kein
    ' Rückgabewert:     kein
    '----------------------------------------------------------------------
    Public Sub UpdateSettings()
        If My.Settings.UpgradeRequired Then
            My.Settings.Upgrade()
            ' Saved on exit with the other settings.
            My.Settings.UpgradeRequired = False
        End If
    End Sub

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: eingestellte Sprache ("german" oder "english")
    ' Parameter:        kein
    ' Rückgabewert:     Sprache, "german", wenn keine eingestellt ist
    '----------------------------------------------------------------------
    Public Function LanguageGet() As String
        If My.Settings.Language = "english" Then
            Return "english"
        End If
        Return "german"
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Kultur des Threads (Texte, Zahlen, Datum) auf die
    '                   eingestellte Sprache setzen
    ' Parameter:        kein
    ' Rückgabewert:     kein
    '----------------------------------------------------------------------
    Public Sub LanguageSet()
        Dim oCulture As CultureInfo = New CultureInfo("de-DE")

        ' An unset language is stored as German.
        My.Settings.Language = LanguageGet()
        If My.Settings.Language = "english" Then
            oCulture = New CultureInfo("en-US")
        End If
        Thread.CurrentThread.CurrentCulture = oCulture
        Thread.CurrentThread.CurrentUICulture = oCulture
    End Sub

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Text zum Schlüssel in der eingestellten Sprache
    ' Parameter:        sName: Schlüssel
    ' Rückgabewert:     Text
    '----------------------------------------------------------------------
    Public Function ResourceStringGet(ByVal sName As String) As String
        If LanguageGet() = "english" Then
            Return My.Resources.ResourceECG_en.ResourceManager.GetString(sName)
        End If
        Return My.Resources.ResourceECG_de.ResourceManager.GetString(sName)
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: beim Start: Sprachdateien prüfen; aus dem Menü:
    '                   auf die andere Sprache umstellen
    ' Parameter:        bStartup: True beim Programmstart
    ' Rückgabewert:     True, wenn das Programm beendet werden muss
    '----------------------------------------------------------------------
    Public Function LanguageSelect(ByVal bStartup As Boolean) As Boolean
        If bStartup Then
            Dim sFile As String = modCommon.DirApplication() & "en\ECGViewer.resources.dll"
            If LanguageGet() = "english" AndAlso Not File.Exists(sFile) Then
                MessageBox.Show(ResourceStringGet("ErrorFileNotFound") & vbNewLine & sFile, modCommon.cMsgCaption)
                Return True
            End If
            Return False
        End If

        If MessageBox.Show(ResourceStringGet("msgAskAreYouSure"), modCommon.cMsgCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Return False
        End If
        If LanguageGet() = "english" Then
            My.Settings.Language = "german"
        Else
            My.Settings.Language = "english"
        End If
        My.Settings.Save()
        MessageBox.Show(ResourceStringGet("msgAppNeedsRestart") & vbNewLine & ResourceStringGet("msgAppNeedsRestart2"), modCommon.cMsgCaption)
        Return True
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Ordner der SD-Karte wählen
    ' Parameter:        kein
    ' Rückgabewert:     True, wenn ein Ordner gewählt wurde
    '----------------------------------------------------------------------
    Public Function SetSDPath() As Boolean
        Using dlgFolder As New FolderBrowserDialog
            dlgFolder.SelectedPath = My.Settings.SDPath
            If dlgFolder.ShowDialog() <> DialogResult.OK Then
                Return False
            End If
            My.Settings.SDPath = dlgFolder.SelectedPath
        End Using
        Return True
    End Function
End Module
