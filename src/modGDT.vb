Option Strict On
Option Explicit On

Imports System.IO
Imports System.Text

''' <summary>
''' GDT exchange (version 2.1) with the practice software in the GDT folder: GER2EDV.nnn reports
''' stored ECGs, EDV2GER.* asks for a patient. A line is the 3-digit length of the whole line, the
''' 4-digit field id, the content and CR LF.
''' </summary>
Module modGDT

    Private ReadOnly mEncoding As Encoding = Encoding.GetEncoding(28591)

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: eine GDT-Zeile
    ' Parameter:        sField: Feldkennung, sContent: Inhalt
    ' Rückgabewert:     Zeile mit Länge und CR LF
    '----------------------------------------------------------------------
    Private Function GDT_Line(ByVal sField As String, ByVal sContent As String) As String
        Return Format(3 + 4 + sContent.Length + 2, "000") & sField & sContent & vbCrLf
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: gespeicherte EKGs eines Patienten in GER2EDV.nnn
    '                   (erste freie Nummer) melden
    ' Parameter:        tPatient, aFiles: Dateien ab Index 1
    ' Rückgabewert:     kein
    '----------------------------------------------------------------------
    Public Sub AX_GDTSave(ByVal tPatient As modDatabase.t_Patient, ByVal aFiles() As String)
        Dim sbRecord As New StringBuilder
        Dim sFile As String = ""
        Dim iNumber As Integer

        sbRecord.Append(GDT_Line("9218", "02.10"))
        sbRecord.Append(GDT_Line("3000", CStr(tPatient.ID)))
        sbRecord.Append(GDT_Line("3101", tPatient.Surname))
        sbRecord.Append(GDT_Line("3102", tPatient.Forename))
        sbRecord.Append(GDT_Line("3103", Format(tPatient.Birthday, "ddMMyyyy")))
        For i As Integer = 1 To aFiles.GetUpperBound(0)
            sbRecord.Append(GDT_Line("6305", aFiles(i)))
        Next
        ' The record length (field 8100) counts every line, its own 14 bytes included.
        sbRecord.Insert(0, GDT_Line("8000", "6310") & GDT_Line("8100", Format(13 + 14 + mEncoding.GetByteCount(sbRecord.ToString()), "00000")))

        For iNumber = 0 To 999
            sFile = modCommon.DirApplicationGDT() & "GER2EDV." & Format(iNumber, "000")
            If Not File.Exists(sFile) Then Exit For
        Next
        File.WriteAllText(sFile, sbRecord.ToString(), mEncoding)
    End Sub

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Anfragen EDV2GER.* lesen, neue Patienten anlegen,
    '                   Anfragen löschen
    ' Parameter:        kein
    ' Rückgabewert:     kein
    '----------------------------------------------------------------------
    Public Sub AX_GDTLoad()
        Dim tPatient As modDatabase.t_Patient
        Dim tStored As modDatabase.t_Patient

        For Each sFile As String In Directory.GetFiles(modCommon.DirApplicationGDT(), "EDV2GER.*")
            tPatient = New modDatabase.t_Patient
            For Each sLine As String In File.ReadAllLines(sFile, mEncoding)
                If sLine.Length < 7 Then Continue For
                Select Case sLine.Substring(3, 4)
                    Case "3000"
                        tPatient.ID = CInt(Val(sLine.Substring(7)))
                    Case "3101"
                        tPatient.Surname = sLine.Substring(7)
                    Case "3102"
                        tPatient.Forename = sLine.Substring(7)
                    Case "3103"
                        tPatient.Birthday = Date.ParseExact(sLine.Substring(7), "ddMMyyyy", Nothing)
                End Select
            Next
            If Not modDatabase.Patient_GetFromDB(tPatient.ID, tStored) Then
                modDatabase.Patient_SaveToDB(tPatient, True)
            End If
            File.Delete(sFile)
        Next
    End Sub
End Module
