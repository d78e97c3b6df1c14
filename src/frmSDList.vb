' Shows the .ecg files found in one folder for a single patient, lets the user tick some of them,
' then stores the ticked ones in the patient's record, copies each to a backup folder and writes a
' GDT export. After construction, LoadForm must be called: it reads the patient into myPat and
' calls FileListRefresh, which loads the saved folder (or the drive root) and falls back to
' PathSelectManually when nothing is found. Files_Load fills the grid newest first, and
' ECGSaveAndExit later reads the grid's Checked and Filename columns. Methods record a step name
' in sText so that an error message shows where it happened.
Imports System.IO
Imports System.Windows.Forms


Public Class frmSDList
    ''' <summary>
    ''' Filled by LoadForm; its ID keys each saved ECG in ECGSaveAndExit, and the whole record is
    ''' passed to AX_GDTSave.
    ''' </summary>
    Private myPat As modDatabase.t_Patient
    ''' <summary>
    ''' Value that FilesSelect writes into every Checked cell; it is flipped after each call, so the
    ''' command alternates between ticking all and unticking all.
    ''' </summary>
    Dim mSelectAll As Boolean


    Sub New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        Dim sText As String = ""
        Try
            ' sText names the current step and is shown in front of the exception text if the step
            ' fails.
            sText = "SetLang"
            modSettings.LanguageSet()

            sText = "Init"
            InitializeComponent()

            sText = "isVisible"
            ' These two folder entries are hidden; a folder is chosen through
            ' SearchFolderToolStripMenuItem or ToolStripButton4 instead.
            Me.SelectDirectoryToolStripMenuItem.Visible = False
            Me.ToolStripButton3.Visible = False

        Catch ex As Exception
            MessageBox.Show(sText & vbNewLine & ex.Message, modCommon.cMsgCaption)
        End Try

    End Sub

    Sub LoadForm(ByVal iID As Integer)
        Dim sText As String = ""

        Try
            Dim bRet As Boolean

            ' Reset so that the first select-all after loading ticks every row.
            mSelectAll = True


            sText = "PatRead"
            ' The caption and the file list are filled only when the patient is found; otherwise
            ' the form stays empty and shows no message.
            bRet = Patient_GetFromDB(iID, myPat)
            If bRet = True Then
                sText = "ListRefresh"
                Me.lblPatientCaption.Text = myPat.Surname & ", " & myPat.Forename & " (" & myPat.Birthday & ")"
                FileListRefresh()
            End If

        Catch ex As Exception
            MessageBox.Show(sText & vbNewLine & ex.Message, modCommon.cMsgCaption)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me_Close()
    End Sub

    Private Sub Me_Close()
        Me.Close()
    End Sub

    Private Sub ReturnToMainToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnToMainToolStripMenuItem.Click
        Me_Close()
    End Sub

    Private Function Files_Load(ByVal sDirectory As String) As Integer
        Dim sText As String = ""
        Dim I As Integer
        Dim sComment As String
        Dim dDate As Date
        Dim sFile() As String

        Try
            sText = "Clear"
            Me.gridECGFiles.Rows.Clear()

            sText = "GetFiles"
            Application.DoEvents()
            ' Only the folder itself is searched, not subfolders; a missing folder throws, and the
            ' form is then closed by the handler below.
            sFile = System.IO.Directory.GetFiles(sDirectory, "*.ecg")
            Application.DoEvents()


            sText = "SortFiles1"
            ' Each path gets its date number from ECG_DateFromFile plus "_" as a prefix, so the
            ' string sort below orders by that number; for example, 12345 and "D:\a.ecg" become
            ' "12345_D:\a.ecg".
            For I = sFile.GetLowerBound(0) To sFile.GetUpperBound(0)
                Dim iFileDate As Integer = 0
                ECG_DateFromFile(sFile(I), iFileDate)
                sFile(I) = iFileDate & "_" & sFile(I)
            Next

            sText = "SortFiles2"
            ' An ascending sort followed by Reverse puts the largest date number first.
            System.Array.Sort(sFile)
            System.Array.Reverse(sFile)

            sText = "SortFiles3"
            For I = sFile.GetLowerBound(0) To sFile.GetUpperBound(0)
                ' The first "_" is the one after the number prefix, so cutting there restores the
                ' full path, even if the path itself contains "_".
                sFile(I) = sFile(I).Substring(sFile(I).IndexOf("_") + 1)
            Next


            sText = "ShowFiles"
            For I = LBound(sFile) To UBound(sFile)
                Dim iFileDate As Integer = 0
                dDate = ECG_DateFromFile(sFile(I), iFileDate)
                sComment = ECG_EvalStringFromFile(sFile(I))
                ' Columns are checkbox (unticked), 1-based position, date, evaluation text and
                ' full path; the last one is the Filename cell read when saving.
                Me.gridECGFiles.Rows.Add(False, I + 1, dDate, sComment, sFile(I))
            Next

        Catch ex As Exception
            MessageBox.Show(sText & vbNewLine & ex.Message, modCommon.cMsgCaption)
            ' After a load error the whole form closes.
            Me_Close()
        Finally
            sText = "ShowCount"
            Me.ToolStripStatusLabel1.Text = I & modSettings.ResourceStringGet("statFilesFound")
            Files_Load = I
        End Try
    End Function

    ''' <summary>
    ''' Stacks the patient panel under the tool strip and makes the grid fill the space down to the
    ''' status strip, both at full client width.
    ''' </summary>
    Private Sub SDList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim sText As String = ""
        Try

            sText = "PanelResize"
            With Me.PanelPatientInfo
                .Top = Me.ToolStrip1.Top + Me.ToolStrip1.Height
                .Left = 0
                .Width = Me.ClientRectangle.Width - .Left
            End With


            sText = "GridResize"
            With Me.gridECGFiles
                .Top = Me.PanelPatientInfo.Top + Me.PanelPatientInfo.Height
                .Left = 0
                .Height = Me.StatusStrip1.Top - .Top
                .Width = Me.ClientRectangle.Width - .Left
            End With

        Catch ex As Exception
            MessageBox.Show(sText & vbNewLine & ex.Message, modCommon.cMsgCaption)
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ECGSaveAndExit()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        PathSelectManually()
    End Sub

    Private Sub SearchFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchFolderToolStripMenuItem.Click
        PathSelectManually()
    End Sub

    Private Sub SaveAndReturnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAndReturnToolStripMenuItem.Click
        ECGSaveAndExit()
    End Sub

    Private Sub ECGSaveAndExit()
        Dim sText As String = ""
        Dim sFullFile As String
        Dim bRet As Boolean
        Dim iRemember As Integer
        Dim sImport() As String
        Dim sExport() As String
        Dim I As Integer
        Dim sBackup As String

        Try

            sText = "Redim"
            ' Index 0 stays empty; saved paths go from index 1 up, and iRemember counts them, so
            ' two saved files give a 3-element array.
            ReDim sExport(0)

            sText = "BackupDir"
            sBackup = DirApplicationBackup(True)
            For I = 0 To Me.gridECGFiles.Rows.Count - 1
                sText = "EndEdit"
                ' EndEdit followed by CancelEdit ends any edit in progress before the Checked
                ' value is read.
                Me.gridECGFiles.Rows(I).Selected = True
                Me.gridECGFiles.EndEdit()
                Me.gridECGFiles.CancelEdit()

                sText = "isChecked"
                If Me.gridECGFiles.Rows(I).Cells("Checked").Value = True Then

                    sText = "SaveECG" & I.ToString
                    sFullFile = Me.gridECGFiles.Rows(I).Cells("Filename").Value
                    bRet = PatientECG_SaveFileToDB(myPat.ID, sFullFile)
                    If bRet = False Then
                        ' The first failed database save stops the loop, but files saved before it
                        ' still go into the GDT export below.
                        Exit For
                    End If

                    ' A failed backup copy only shows a message; the file still counts as saved
                    ' and is exported.
                    Try
                        sText = "BackupCreate"
                        sImport = Split(sFullFile, Path.DirectorySeparatorChar)
                        ' The backup name is the current date, the 12-hour clock time and the
                        ' original file name without its folder; an existing file of that name is
                        ' overwritten.
                        Dim sCopyToName As String = Format(Now, "yyyy-MM-dd") & "_" & Format(Now, "hh_mm_ss") & "_" & sImport(UBound(sImport))
                        System.IO.File.Copy(sFullFile, sBackup & sCopyToName, True)
                    Catch ex As Exception
                        MessageBox.Show(sText & vbNewLine & ex.Message, modCommon.cMsgCaption)
                    End Try

                    sText = "Remember"
                    iRemember = iRemember + 1
                    ReDim Preserve sExport(iRemember)
                    sExport(iRemember) = sFullFile

                    sText = "Unchecked"
                    Me.gridECGFiles.Rows(I).Cells("Checked").Value = False

                End If
            Next

            ' The GDT export is written only when at least one file was saved.
            If iRemember > 0 Then
                sText = "GDTcreate"
                AX_GDTSave(myPat, sExport)
            End If

            sText = "Cleanup"
            Erase sImport, sExport

        Catch ex As Exception
            MessageBox.Show(sText & vbNewLine & ex.Message, modCommon.cMsgCaption)
        Finally
            ' The form closes in every case, including after an error.
            Me_Close()
        End Try
    End Sub


    Private Sub PathSelectManually()
        Dim sText As String = ""
        Dim bret As Boolean
        Try

            sText = "SetSDPath"
            ' When SetSDPath returns False, nothing is reloaded and the grid keeps its rows.
            bret = modSettings.SetSDPath()
            If bret = False Then
                Return
            End If

            sText = "FilesLoad"
            Dim sPath As String = My.Settings.SDPath
            ' A blank saved path skips loading, so the old list stays.
            If sPath.Trim() <> "" Then
                Files_Load(sPath)
            End If

        Catch ex As Exception
            MessageBox.Show(sText & vbNewLine & ex.Message, modCommon.cMsgCaption)
        End Try
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click, RefreshViewToolStripMenuItem.Click
        FileListRefresh()
    End Sub

    ''' <summary>
    ''' Reloads the grid from the saved folder, used at form load and by the refresh button and menu
    ''' entry.
    ''' </summary>
    Private Sub FileListRefresh()
        Dim sText As String = ""
        Dim iCounter As Integer
        Try

            sText = "GetSDPath"
            Dim sPath As String
            sPath = My.Settings.SDPath
            ' With no saved folder, the root of the program's drive is searched.
            If sPath.Trim = "" Then sPath = Path.GetPathRoot(DirApplication)

            sText = "FilesLoad"
            ' The returned row count decides whether the user is asked for a folder.
            iCounter = Files_Load(sPath)

            ' When nothing is found, the user is asked to choose the folder, which is then loaded.
            If iCounter = 0 Then
                sText = "SetSDPath"
                PathSelectManually()
            End If

        Catch ex As Exception
            MessageBox.Show(sText & vbNewLine & ex.Message, modCommon.cMsgCaption)
        End Try
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        FilesSelect()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        FilesSelect()
    End Sub

    ''' <summary>
    ''' Sets every row to mSelectAll, whatever its current state; starting from True, the first call
    ''' ticks all rows and the next one unticks all.
    ''' </summary>
    Private Sub FilesSelect()
        Dim sText As String = ""
        Dim I As Integer
        Try

            For I = 0 To Me.gridECGFiles.Rows.Count - 1
                sText = "EndEdit"
                Me.gridECGFiles.Rows(I).Selected = True
                Me.gridECGFiles.EndEdit()
                Me.gridECGFiles.CancelEdit()

                sText = "invertSelection" & I.ToString
                If Me.gridECGFiles.Rows(I).Cells("Checked").Value <> mSelectAll Then
                    Me.gridECGFiles.Rows(I).Cells("Checked").Value = mSelectAll
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(sText & vbNewLine & ex.Message, modCommon.cMsgCaption)
        Finally
            ' Flipped even after an error, so the next call always does the opposite.
            mSelectAll = Not mSelectAll
        End Try

    End Sub

    ''' <summary>
    ''' Left empty; setup happens in the constructor and in LoadForm.
    ''' </summary>
    Private Sub frmSDList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
