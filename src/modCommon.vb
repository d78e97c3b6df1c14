Option Strict On
Option Explicit On

Imports System.IO

''' <summary>
''' These are shared startup checks and folder paths. Every path ends with a backslash so file names
''' can be appended directly.
''' </summary>
Module modCommon
    '--------------------------------------------------------------------------------
    ' gemeinsam genutzte Funktionen
    '-----------------------------------------------------------------------------

    ' Messageboxen
    Public Const cMsgCaption As String = "ECGViewer"

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Datenbank und dll-Dateien auf Existenz überprüfen
    ' Parameter hier:   keine
    ' Rückgabewerte:    True, wenn Datenbank und dll-Dateien vorhanden sind
    '----------------------------------------------------------------------
    Public Function ApplicationFilesCheck() As Boolean
        Dim pStrDirApplication As String
        Dim pStrDirApplicationSystem As String
        Dim pStrDirApplicationGDT As String
        Dim pIntCount As Int32

        pStrDirApplication = modCommon.DirApplication
        pStrDirApplicationSystem = modCommon.DirApplicationSystem
        ' Reading the GDT path creates that folder if needed and may show a message box.
        pStrDirApplicationGDT = modCommon.DirApplicationGDT

        ' Datenbank Existenz überprüfen
        If Not IO.File.Exists(pStrDirApplicationSystem & "ECGViewer.mdb") Then
            ' The database is created only when the file is missing. If that fails, the function
            ' returns False without checking the DLLs.
            If Not createDB() Then
                MessageBox.Show(modSettings.ResourceStringGet("msgDatabaseNotFound"), modCommon.cMsgCaption)
                Exit Function
            End If
        End If

        ' diverse DLL Existenz überprüfen
        If Not IO.File.Exists(pStrDirApplicationSystem & "AX_ECG_1-0-0.dll") Then
            ' Only the first missing DLL is reported, ECG before GDT. Either case returns False.
            MessageBox.Show(modSettings.ResourceStringGet("msgEcgDllNotFound"), modCommon.cMsgCaption)
        ElseIf Not IO.File.Exists(pStrDirApplicationSystem & "AX_GDT_1-1-0.dll") Then
            MessageBox.Show(modSettings.ResourceStringGet("msgGdtDllNotFound"), modCommon.cMsgCaption)
        Else

            ' überzählige AX_GDT_1-0-0.dll löschen, nur wenn sie existiert
            Try
                ' A failed delete is ignored and does not affect the result.
                If IO.File.Exists(pStrDirApplicationSystem & "AX_GDT_1-0-0.dll") Then
                    IO.File.Delete(pStrDirApplicationSystem & "AX_GDT_1-0-0.dll")
                End If
            Catch ex As Exception
            End Try

            ' überflüssige gdt-Dateien löschen
            Try
                ' This removes exchange files GER2EDV.000 to GER2EDV.999; for example, 7 becomes
                ' "GER2EDV.007". The first failed delete stops the loop and shows the error.
                For pIntCount = 0 To 999
                    If IO.File.Exists(pStrDirApplicationGDT & "GER2EDV." & Format(pIntCount, "000")) Then
                        IO.File.Delete(pStrDirApplicationGDT & "GER2EDV." & Format(pIntCount, "000"))
                    End If
                Next pIntCount

            Catch ex As Exception
                MessageBox.Show(ex.Message, modCommon.cMsgCaption)
            End Try
            ' True is returned even if some exchange files could not be deleted. Every earlier
            ' exit leaves the default False.
            ApplicationFilesCheck = True

        End If

    End Function


    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Pfad zum Anwendungsverzeichnis als Stringwert,
    '                   in welchem sich ECGViewer.exe befindet
    ' Parameter:        kein
    ' Rückgabewert:     Anwendungsverzeichnis
    '----------------------------------------------------------------------
    Public Function DirApplication() As String
        Dim lStrPath As String

        lStrPath = Application.StartupPath
        ' "C:\App" becomes "C:\App\"; a path that already ends in a backslash is left unchanged.
        If Not lStrPath.EndsWith("\") Then
            lStrPath = lStrPath & "\"
        End If
        DirApplication = lStrPath

    End Function


    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Pfad zum Hilfeverzeichnis
    ' Parameter:        kein
    ' Rückgabewert:     Verzeichnis
    '----------------------------------------------------------------------
    Public Function DirApplicationHelp() As String
        ' Unlike the backup and GDT paths, this folder is neither checked nor created.
        DirApplicationHelp = DirApplication() & "Help\"
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Pfad zum Systemverzeichnis
    ' Parameter:        kein
    ' Rückgabewert:     Verzeichnis
    '----------------------------------------------------------------------
    Public Function DirApplicationSystem() As String
        DirApplicationSystem = DirApplication() & "System\"
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Pfad zum Backupverzeichnis
    '                   es soll ein Unterverzeichnis mit dem aktuellen
    '                   Datum dazugehängt werden
    ' Parameter:        keins, Unterverzeichnis als GebrauchsParameter
    ' Rückgabewert:     Verzeichnis
    '----------------------------------------------------------------------
    Public Function DirApplicationBackup(Optional ByVal ReturnSubDir As Boolean _
                                = False) As Object
        Dim lStrDir As String

        Try
            lStrDir = DirApplication() & "Backup\"
            If ReturnSubDir Then
                ' The local date in yyyy-MM-dd form gives one folder per day, so repeated backups
                ' on the same day share it.
                lStrDir = lStrDir & Format(Now, "yyyy-MM-dd") & "\"
            End If
            'Ueberpruefen, ob Verzeichnis existiert
            If Not Directory.Exists(lStrDir) Then
                'Neues Verzeichnis anlegen, wenn es noch nicht existiert
                Directory.CreateDirectory(lStrDir)
            End If
        Catch ex As Exception
            ' The path is still returned after an error, so the folder may not exist.
            MessageBox.Show(ex.Message, modCommon.cMsgCaption)
        Finally
            DirApplicationBackup = lStrDir
        End Try

    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Pfad zum GDT-Verzeichnis
    ' Parameter:        kein
    ' Rückgabewert:     Verzeichnis
    '----------------------------------------------------------------------
    Public Function DirApplicationGDT() As String
        Dim lStrDir As String

        Try
            lStrDir = DirApplication() & "GDT\"
            'Ueberpruefen, ob Verzeichnis existiert
            If Not Directory.Exists(lStrDir) Then
                'Neues Verzeichnis anlegen, wenn es noch nicht existiert
                Directory.CreateDirectory(lStrDir)
            End If
        Catch ex As Exception
            ' The path is still returned after an error, so the folder may not exist.
            MessageBox.Show(ex.Message, modCommon.cMsgCaption)
        Finally
            DirApplicationGDT = lStrDir
        End Try

    End Function
End Module
