Option Strict On
Option Explicit On

Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>
''' The database System\ECGViewer.mdb. The Access engine is not available here, so the file is an
''' SQLite database. An .ecg file is text: line 1 the header, fields split by "/", every further
''' line one sample value.
''' </summary>
Module modDatabase

    Public Structure t_Patient
        Dim ID As Integer
        Dim Forename As String
        Dim Surname As String
        Dim Birthday As Date
    End Structure

    Public Structure t_PatientECG
        Dim ID As Integer
        Dim PatientID As Integer
        Dim Head As String
        Dim Data As String
    End Structure

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Verbindung zur Datenbank öffnen
    ' Parameter:        kein
    ' Rückgabewert:     offene Verbindung
    '----------------------------------------------------------------------
    Public Function DB_Open() As SqliteConnection
        ' SQLite is native code and needs the path with the system's own separator.
        Dim sFile As String = (modCommon.DirApplicationSystem() & "ECGViewer.mdb").Replace("\"c, Path.DirectorySeparatorChar)
        Dim oConn As New SqliteConnection("Data Source=" & sFile)
        oConn.Open()
        Return oConn
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: SQL-Befehl mit Parametern @p0, @p1, ... erstellen
    ' Parameter:        oConn, sSQL, aValues: Werte der Parameter
    ' Rückgabewert:     Befehl
    '----------------------------------------------------------------------
    Private Function DB_Command(ByVal oConn As SqliteConnection, ByVal sSQL As String, ByVal ParamArray aValues() As Object) As SqliteCommand
        Dim oCmd As New SqliteCommand(sSQL, oConn)
        For i As Integer = 0 To aValues.GetUpperBound(0)
            oCmd.Parameters.AddWithValue("@p" & i, aValues(i))
        Next
        Return oCmd
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: SQL-Befehl ausführen
    ' Parameter:        sSQL, aValues: Werte der Parameter
    ' Rückgabewert:     True, wenn mindestens eine Zeile betroffen ist
    '----------------------------------------------------------------------
    Private Function DB_Execute(ByVal sSQL As String, ByVal ParamArray aValues() As Object) As Boolean
        Try
            Using oConn As SqliteConnection = DB_Open()
                Return DB_Command(oConn, sSQL, aValues).ExecuteNonQuery() > 0
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, modCommon.cMsgCaption)
            Return False
        End Try
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Datenbank mit den Tabellen anlegen
    ' Parameter:        kein
    ' Rückgabewert:     True, wenn die Datenbank angelegt wurde
    '----------------------------------------------------------------------
    Public Function createDB() As Boolean
        Try
            Directory.CreateDirectory(modCommon.DirApplicationSystem())
            Using oConn As SqliteConnection = DB_Open()
                DB_Command(oConn, "CREATE TABLE Patient (ID INTEGER PRIMARY KEY AUTOINCREMENT, Forename TEXT, Surname TEXT, Birthday DATETIME);" &
                    "CREATE TABLE PatientECG (ID INTEGER PRIMARY KEY AUTOINCREMENT, PatientID INTEGER, Head TEXT, Data TEXT)").ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, modCommon.cMsgCaption)
            Return False
        End Try
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Patient aus der Datenbank lesen
    ' Parameter:        iID, tPatient: gelesener Patient
    ' Rückgabewert:     True, wenn der Patient existiert
    '----------------------------------------------------------------------
    Public Function Patient_GetFromDB(ByVal iID As Integer, ByRef tPatient As t_Patient) As Boolean
        Try
            Using oConn As SqliteConnection = DB_Open()
                Using oReader As SqliteDataReader = DB_Command(oConn, "SELECT ID, Forename, Surname, Birthday FROM Patient WHERE ID = @p0", iID).ExecuteReader()
                    If Not oReader.Read() Then Return False
                    tPatient.ID = oReader.GetInt32(0)
                    tPatient.Forename = oReader.GetString(1)
                    tPatient.Surname = oReader.GetString(2)
                    tPatient.Birthday = oReader.GetDateTime(3)
                    Return True
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, modCommon.cMsgCaption)
            Return False
        End Try
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Patient speichern: neu (ID 0 vergibt die Datenbank)
    '                   oder geändert
    ' Parameter:        tPatient, bNew: True für einen neuen Patienten
    ' Rückgabewert:     True, wenn gespeichert
    '----------------------------------------------------------------------
    Public Function Patient_SaveToDB(ByVal tPatient As t_Patient, ByVal bNew As Boolean) As Boolean
        If Not bNew Then
            Return DB_Execute("UPDATE Patient SET Forename = @p1, Surname = @p2, Birthday = @p3 WHERE ID = @p0",
                              tPatient.ID, tPatient.Forename, tPatient.Surname, tPatient.Birthday.Date)
        End If
        Return DB_Execute("INSERT INTO Patient (ID, Forename, Surname, Birthday) VALUES (NULLIF(@p0, 0), @p1, @p2, @p3)",
                          tPatient.ID, tPatient.Forename, tPatient.Surname, tPatient.Birthday.Date)
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Patient mit allen EKGs löschen
    ' Parameter:        iID
    ' Rückgabewert:     True, wenn gelöscht
    '----------------------------------------------------------------------
    Public Function Patient_DeleteFromDB(ByVal iID As Integer) As Boolean
        DB_Execute("DELETE FROM PatientECG WHERE PatientID = @p0", iID)
        Return DB_Execute("DELETE FROM Patient WHERE ID = @p0", iID)
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: alle EKGs eines Patienten lesen
    ' Parameter:        iPatientID, aECG: EKGs ab Index 1
    ' Rückgabewert:     Anzahl der EKGs
    '----------------------------------------------------------------------
    Public Function PatientECG_GetAllFromDB(ByVal iPatientID As Integer, ByRef aECG() As t_PatientECG) As Integer
        Dim iCount As Integer
        ReDim aECG(0)
        Try
            Using oConn As SqliteConnection = DB_Open()
                Using oReader As SqliteDataReader = DB_Command(oConn, "SELECT ID, PatientID, Head, Data FROM PatientECG WHERE PatientID = @p0 ORDER BY ID", iPatientID).ExecuteReader()
                    While oReader.Read()
                        iCount = iCount + 1
                        ReDim Preserve aECG(iCount)
                        aECG(iCount) = ECG_FromReader(oReader)
                    End While
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, modCommon.cMsgCaption)
        End Try
        Return iCount
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: ein EKG lesen
    ' Parameter:        iECGID, tECG: gelesenes EKG
    ' Rückgabewert:     True, wenn das EKG existiert
    '----------------------------------------------------------------------
    Public Function PatientECG_GetOneFromDB(ByVal iECGID As Integer, ByRef tECG As t_PatientECG) As Boolean
        Try
            Using oConn As SqliteConnection = DB_Open()
                Using oReader As SqliteDataReader = DB_Command(oConn, "SELECT ID, PatientID, Head, Data FROM PatientECG WHERE ID = @p0", iECGID).ExecuteReader()
                    If Not oReader.Read() Then Return False
                    tECG = ECG_FromReader(oReader)
                    Return True
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, modCommon.cMsgCaption)
            Return False
        End Try
    End Function

    Private Function ECG_FromReader(ByVal oReader As SqliteDataReader) As t_PatientECG
        Dim tECG As t_PatientECG
        tECG.ID = oReader.GetInt32(0)
        tECG.PatientID = oReader.GetInt32(1)
        tECG.Head = oReader.GetString(2)
        tECG.Data = oReader.GetString(3)
        Return tECG
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: ein EKG löschen
    ' Parameter:        iECGID
    ' Rückgabewert:     True, wenn gelöscht
    '----------------------------------------------------------------------
    Public Function PatientECG_DeleteFromDB(ByVal iECGID As Integer) As Boolean
        Return DB_Execute("DELETE FROM PatientECG WHERE ID = @p0", iECGID)
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: .ecg-Datei (Kopf und Messwerte) beim Patienten speichern
    ' Parameter:        iPatientID, sFile
    ' Rückgabewert:     True, wenn gespeichert
    '----------------------------------------------------------------------
    Public Function PatientECG_SaveFileToDB(ByVal iPatientID As Integer, ByVal sFile As String) As Boolean
        Dim aLines() As String
        Try
            aLines = File.ReadAllLines(sFile)
        Catch ex As Exception
            MessageBox.Show(ex.Message, modCommon.cMsgCaption)
            Return False
        End Try
        Return DB_Execute("INSERT INTO PatientECG (PatientID, Head, Data) VALUES (@p0, @p1, @p2)",
                          iPatientID, aLines(0), String.Join(vbCrLf, aLines, 1, aLines.Length - 1))
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Kopfzeile einer .ecg-Datei in Felder teilen
    ' Parameter:        sFile
    ' Rückgabewert:     Felder
    '----------------------------------------------------------------------
    Private Function ECG_HeadFromFile(ByVal sFile As String) As String()
        Using oReader As New StreamReader(sFile)
            Return oReader.ReadLine().Split("/"c)
        End Using
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Beginn der Aufzeichnung (Feld 4: Sekunden seit 1970)
    ' Parameter:        sFile, iDate: Sekunden seit 1970
    ' Rückgabewert:     Datum und Uhrzeit
    '----------------------------------------------------------------------
    Public Function ECG_DateFromFile(ByVal sFile As String, ByRef iDate As Integer) As Date
        iDate = CInt(ECG_HeadFromFile(sFile)(4))
        Return ECG_DateFromSeconds(iDate)
    End Function

    Public Function ECG_DateFromSeconds(ByVal iSeconds As Integer) As Date
        Return New Date(1970, 1, 1).AddSeconds(iSeconds)
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Auswertung des Rekorders (Feld 21)
    ' Parameter:        sFile
    ' Rückgabewert:     Auswertung
    '----------------------------------------------------------------------
    Public Function ECG_EvalStringFromFile(ByVal sFile As String) As String
        Return ECG_HeadFromFile(sFile)(21)
    End Function
End Module
