Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Helpers: .ecg files as PROJECT.md lays them out, answers to the program's message boxes, and
''' calls of the forms' private handlers.
''' </summary>
Module TestSupport

    ''' <summary>The texts of the message boxes answered so far.</summary>
    Public Messages As New List(Of String)

    ''' <summary>
    ''' Clicks the given buttons ("Yes", "No", "OK") of the next message boxes, one each, while the
    ''' test's own call shows them.
    ''' </summary>
    Public Sub Answer(ParamArray aButtons() As String)
        Dim oThread As New Thread(
            Sub()
                For Each sButton As String In aButtons
                    Dim oBox As Form = Nothing
                    For i As Integer = 1 To 200
                        Thread.Sleep(50)
                        For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList()
                            If oForm.GetType().Name = "MessageBoxForm" AndAlso oForm.Visible Then oBox = oForm
                        Next
                        If oBox IsNot Nothing Then Exit For
                    Next
                    If oBox Is Nothing Then Exit Sub
                    oBox.Invoke(Sub()
                                    Messages.Add(String.Join("|", oBox.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).
                                        Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(oBox)))))
                                    Dim oButton As Button = oBox.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = sButton)
                                    If oButton Is Nothing Then oBox.Close() Else oButton.PerformClick()
                                End Sub)
                    Thread.Sleep(300)
                Next
            End Sub)
        oThread.IsBackground = True
        oThread.Start()
    End Sub

    ''' <summary>Writes an .ecg file of 3500 samples (28 s at 125 per second).</summary>
    Public Function EcgFileWrite(sFolder As String, sName As String, iSeconds As Integer, sEval As String, iHeartRate As Integer, Optional iSpike As Integer = 300) As String
        Dim aHead(23) As String
        For i As Integer = 0 To 23
            aHead(i) = "0"
        Next
        aHead(4) = CStr(iSeconds)
        aHead(8) = "125"
        aHead(21) = sEval
        aHead(23) = CStr(iHeartRate)
        Dim oLines As New List(Of String) From {String.Join("/", aHead)}
        For i As Integer = 0 To 3499
            oLines.Add(CStr(800 + If(i Mod 100 = 20, iSpike, 0) + (i Mod 7)))
        Next
        Directory.CreateDirectory(sFolder)
        Dim sFile As String = Path.Combine(sFolder, sName)
        File.WriteAllLines(sFile, oLines)
        Return sFile
    End Function

    ''' <summary>A stored patient with the given number of stored ECGs; returns its ID.</summary>
    Public Function PatientWithEcgs(sSurname As String, iEcgs As Integer) As Integer
        Dim tPatient As ECGViewerLight.modDatabase.t_Patient
        ECGViewerLight.modCommon.ApplicationFilesCheck()
        tPatient.Surname = sSurname
        tPatient.Forename = "Eva"
        tPatient.Birthday = New Date(1960, 5, 17)
        ECGViewerLight.modDatabase.Patient_SaveToDB(tPatient, True)
        Dim oTable As New ECGViewerLight.ECGViewerDataSet
        Dim oAdapter As New ECGViewerLight.ECGViewerDataSetTableAdapters.PatientTableAdapter
        oAdapter.Fill(oTable.Patient)
        Dim iID As Integer = CInt(oTable.Patient.Compute("MAX(ID)", "Surname = '" & sSurname & "'"))
        For i As Integer = 1 To iEcgs
            ECGViewerLight.modDatabase.PatientECG_SaveFileToDB(iID, EcgFileWrite(Path.GetTempPath(), "t.ecg", 1765000000 + i * 86400, "Befund " & i, 60 + i))
        Next
        Return iID
    End Function

    ''' <summary>Calls a private method of a form, as its event would.</summary>
    Public Function CallPrivate(oTarget As Object, sMethod As String, ParamArray aArgs() As Object) As Object
        Return oTarget.GetType().GetMethod(sMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oTarget, aArgs)
    End Function
End Module
