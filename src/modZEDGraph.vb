Option Explicit On

Imports System.Text.RegularExpressions
Imports ZedGraph

''' <summary>
''' Point lists and texts for the ECG panes of frmECGList and frmECGSingle.
''' </summary>
Module modZEDGraph

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: gespeicherte Messwerte als Punkte, X = Index des
    '                   Messwerts, nur jeder iStep-te Messwert
    ' Parameter:        sData: ein Messwert je Zeile, iStep
    ' Rückgabewert:     Punkte
    '----------------------------------------------------------------------
    Public Function StringToPointPairList(ByVal sData As String, ByVal iStep As Integer) As PointPairList
        Dim oList As New PointPairList
        Dim aValues() As String = sData.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)

        For i As Integer = 0 To aValues.GetUpperBound(0) Step iStep
            oList.Add(i, CDbl(aValues(i)))
        Next
        Return oList
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Infotext eines EKGs in der Liste
    ' Parameter:        sEval: Auswertung, iDate: Sekunden seit 1970,
    '                   sHeartRate: Puls je Minute
    ' Rückgabewert:     Text
    '----------------------------------------------------------------------
    Public Function ECGListInfoText(ByVal sEval As String, ByVal iDate As Integer, ByVal sHeartRate As String) As String
        Return modDatabase.ECG_DateFromSeconds(iDate).ToString() & vbNewLine & sEval & vbNewLine & sHeartRate & " /min"
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Infotext der Einzelansicht
    ' Parameter:        tPatient, sEval: Auswertung, sHeartRate: Puls je
    '                   Minute, sScale: Papiervorschub ("25 mm/s")
    ' Rückgabewert:     Text
    '----------------------------------------------------------------------
    Public Function ECGSingleInfoText(ByVal tPatient As modDatabase.t_Patient, ByVal sEval As String, ByVal sHeartRate As String, ByVal sScale As String) As String
        Return tPatient.Surname & ", " & tPatient.Forename & " (" & tPatient.Birthday.ToShortDateString() & ")" & vbNewLine &
            sEval & "   " & sHeartRate & " /min   " & sScale
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Papiervorschub im Infotext ersetzen
    ' Parameter:        sText, sScale: neuer Papiervorschub ("50 mm/s")
    ' Rückgabewert:     Text
    '----------------------------------------------------------------------
    Public Function ECGSingleInfoTextUpdateScale(ByVal sText As String, ByVal sScale As String) As String
        Return Regex.Replace(sText, "[0-9.,]+ mm/s", sScale.Trim())
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: Aufnahmezeit und Dauer
    ' Parameter:        iDate: Sekunden seit 1970, iCount: Anzahl Punkte,
    '                   iPerSecond: Messwerte je Sekunde
    ' Rückgabewert:     Text
    '----------------------------------------------------------------------
    Public Function ECGSingleDateTimeText(ByVal iDate As Integer, ByVal iCount As Integer, ByVal iPerSecond As Short) As String
        Return modDatabase.ECG_DateFromSeconds(iDate).ToString() & vbNewLine & (iCount / iPerSecond).ToString("0.#") & " sec"
    End Function

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: EKG in Zeilen zu iSeconds Sekunden teilen (Count / 28
    '                   Punkte je Sekunde), jede Zeile beginnt bei X = 0
    ' Parameter:        oPoints, iSeconds, aRows: Zeilen ab Index 0
    ' Rückgabewert:     kein
    '----------------------------------------------------------------------
    Public Sub ECGSplit(ByVal oPoints As PointPairList, ByVal iSeconds As Integer, ByRef aRows() As PointPairList)
        Dim iPerRow As Integer = iSeconds * CInt(oPoints.Count / 28)
        Dim iRow As Integer

        ReDim aRows((oPoints.Count - 1) \ iPerRow)
        For i As Integer = 0 To oPoints.Count - 1
            iRow = i \ iPerRow
            If aRows(iRow) Is Nothing Then aRows(iRow) = New PointPairList
            aRows(iRow).Add(oPoints(i).X - oPoints(iRow * iPerRow).X, oPoints(i).Y)
        Next
    End Sub

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: alle Punkte um dY verschieben
    ' Parameter:        oPoints, dY
    ' Rückgabewert:     kein
    '----------------------------------------------------------------------
    Public Sub PointPairList_Increment(ByVal oPoints As PointPairList, ByVal dY As Double)
        For Each oPoint As PointPair In oPoints
            oPoint.Y = oPoint.Y + dY
        Next
    End Sub

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: kleinster und größter Y-Wert
    ' Parameter:        oPoints, dLow, dHigh
    ' Rückgabewert:     kein
    '----------------------------------------------------------------------
    Public Sub PointPairList_MinMax(ByVal oPoints As PointPairList, ByRef dLow As Double, ByRef dHigh As Double)
        dLow = Double.MaxValue
        dHigh = Double.MinValue
        For Each oPoint As PointPair In oPoints
            dLow = Math.Min(dLow, oPoint.Y)
            dHigh = Math.Max(dHigh, oPoint.Y)
        Next
    End Sub
End Module
