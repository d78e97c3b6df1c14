Imports ECGViewerLight
Imports ZedGraph

''' <summary>ECG list and single view, and the point lists they rest on.</summary>
Public Class EcgTests

    <Fact>
    Public Sub ListShowsSelectsScrollsAndDeletes()
        Dim iID As Integer = PatientWithEcgs("Liste", 3)
        Using oList As New frmECGList
            oList.Show()
            ' ECG_ShowAll returns how many ECGs it drew, one pane per ECG, so three stored ECGs
            ' give three panes.
            Assert.Equal(3, oList.ECG_ShowAll(iID, False))
            Dim oPanes = oList.ZedGraphControl1.MasterPane.PaneList
            Assert.Equal(3, oPanes.Count)
            ' Pane 1 belongs to the second ECG, and its first graph object is the info text with
            ' that ECG's evaluation and heart rate.
            Assert.Contains("Befund 2", CType(oPanes(1).GraphObjList(0), TextObj).Text)
            Assert.Contains("62 /min", CType(oPanes(1).GraphObjList(0), TextObj).Text)
            ' Delete from the context menu before any pane is selected deletes nothing.
            CallPrivate(oList, "MenuDeleteECG", Nothing, EventArgs.Empty)
            Assert.Equal(3, oPanes.Count)

            ' Takes the centre of the second pane's rectangle, so the simulated left click falls
            ' inside that pane and selects it.
            Dim oCenter As PointF = New PointF(oPanes(1).Rect.X + oPanes(1).Rect.Width / 2, oPanes(1).Rect.Y + oPanes(1).Rect.Height / 2)
            CallPrivate(oList, "ZedGraphControl1_MouseUpEvent", oList.ZedGraphControl1, New MouseEventArgs(MouseButtons.Left, 1, CInt(oCenter.X), CInt(oCenter.Y), 0))
            Assert.Equal(Color.FromArgb(220, 220, 255).ToArgb(), oPanes(1).Fill.Color.ToArgb())

            ' One wheel notch down (delta -120) is expected to set the scroll bar to 60 and move
            ' the graph control up by the same 60 pixels.
            CallPrivate(oList, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
            Assert.Equal(60, oList.VScrollBar1.Value)
            Assert.Equal(-60, oList.ZedGraphControl1.Top)

            ' Once the confirmation is answered Yes, the pane of the selected ECG and its database
            ' row both go, so both counts drop from 3 to 2.
            Answer("Yes")
            CallPrivate(oList, "MenuDeleteECG", Nothing, EventArgs.Empty)
            Assert.Equal(2, oList.ZedGraphControl1.MasterPane.PaneList.Count)
            Dim aECG() As modDatabase.t_PatientECG = Nothing
            Assert.Equal(2, modDatabase.PatientECG_GetAllFromDB(iID, aECG))
        End Using
    End Sub

    <Fact>
    Public Sub ListFromPatientListShowsOnlyTheChosenPatient()
        Dim iFirst As Integer = PatientWithEcgs("Erste", 2)
        Dim iSecond As Integer = PatientWithEcgs("Zweite", 1)
        Using oPatients As New frmPatientList
            oPatients.Show()
            For Each iID As Integer In {iFirst, iSecond}
                ' Finds the row by the ID in its first cell, because the grid is sorted by surname
                ' and forename, not by ID.
                oPatients.grdPatients.CurrentCell = oPatients.grdPatients.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = iID).Cells(0)
                oPatients.ShowECGsToolStripMenuItem.PerformClick()
            Next
            ' Single fails if more than one list form is open, so the second menu click must
            ' refill the open form for the second patient.
            Dim oList As frmECGList = Application.OpenForms.OfType(Of frmECGList)().Single()
            Assert.StartsWith("Zweite", oList.lblPatientCaption.Text)
            Assert.Equal(1, oList.ZedGraphControl1.MasterPane.PaneList.Count)
            oList.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ListOfPatientWithoutEcgSaysSo()
        ' With no ECGs stored, ECG_ShowAll returns 0 and shows a message; the German text is
        ' expected because German is the default language.
        Dim iID As Integer = PatientWithEcgs("Leer", 0)
        Using oList As New frmECGList
            oList.Show()
            Answer("OK")
            Assert.Equal(0, oList.ECG_ShowAll(iID, False))
            Assert.Contains("keine EKGs", Messages.Last())
        End Using
    End Sub

    <Fact>
    Public Sub SingleViewShowsRowsAndFollowsEachSpeed()
        Dim iID As Integer = PatientWithEcgs("Einzel", 1)
        Dim aECG() As modDatabase.t_PatientECG = Nothing
        modDatabase.PatientECG_GetAllFromDB(iID, aECG)
        Using oSingle As New frmECGSingle
            oSingle.Show()
            oSingle.ZedGraph_ShowGraph(iID, aECG(1).ID)
            Dim oPane As GraphPane = oSingle.zgView.GraphPane
            ' Besides the calibration curve there is one curve per row, so the row count is the
            ' curve count minus one, and each row has a seconds label.
            Assert.NotNull(oPane.CurveList("CalibrationJag"))
            Dim iRows As Integer = oPane.CurveList.Count - 1
            Assert.True(iRows > 1)
            Assert.Equal(iRows, oPane.GraphObjList.Where(Function(o) CStr(o.Tag) = "TextLabelSeconds").Count())
            Dim oInfo As TextObj = CType(oPane.GraphObjList("TextLabelECGInfo"), TextObj)
            ' ECGSingleInfoText builds "Surname, Forename (birthday)"; the date appears in the
            ' German short date form.
            Assert.StartsWith("Einzel, Eva (17.05.1960)", oInfo.Text)
            Assert.Contains("28 sec", CType(oPane.GraphObjList("TextLabelECGDateTime"), TextObj).Text)

            ' Each scale item, once clicked, must be the only checked item, and its text must
            ' replace the paper speed at the end of the info text.
            For Each oItem As ToolStripMenuItem In oSingle.ScaleToolStripMenuItem.DropDownItems
                oItem.PerformClick()
                Assert.True(oItem.Checked)
                Assert.EndsWith(oItem.Text, oInfo.Text)
                Assert.Equal(1, oSingle.ScaleToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem).Count(Function(i) i.Checked))
            Next
            ' Index 0 of the combo box is the same speed as ToolStripMenuItemScale14, so choosing
            ' it checks that item too.
            oSingle.ToolStripComboBoxScale.SelectedIndex = 0
            Assert.True(oSingle.ToolStripMenuItemScale14.Checked)
            Assert.EndsWith("6,25 mm/s", oInfo.Text)
            ' Slower paper puts more seconds into a row, so fewer rows are drawn.
            Assert.True(oPane.CurveList.Count - 1 < iRows)
        End Using
    End Sub

    <Fact>
    Public Sub PrintPreviewNumbersEveryPageAndStartsAgainAtOne()
        ' A 28 s recording with high beats, two pages at 25 mm/s.
        Dim iID As Integer = PatientWithEcgs("Druck", 0)
        modDatabase.PatientECG_SaveFileToDB(iID, EcgFileWrite(Path.GetTempPath(), "t.ecg", 1765000000, "Befund", 60, 600))
        Dim aECG() As modDatabase.t_PatientECG = Nothing
        modDatabase.PatientECG_GetAllFromDB(iID, aECG)
        Using oSingle As New frmECGSingle, oPage As New Bitmap(827, 1169), oGraphics As Graphics = Graphics.FromImage(oPage)
            oSingle.ZedGraph_ShowGraph(iID, aECG(1).ID)
            oSingle.Show()
            ' Without a printer the preview window only reports that none is installed.
            If Printing.PrinterSettings.InstalledPrinters.Count = 0 Then Answer("OK")
            oSingle.ECG_PrintOut(True)
            ' The print control is a private field, so it is read by reflection.
            Dim zgPrint As ZedGraphControl = CType(GetType(frmECGSingle).GetField("zgPrint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(oSingle), ZedGraphControl)
            ' The document's pages are drawn onto a bitmap twice, as the preview and then the printer would.
            Dim oLabels As New List(Of String)
            ' Draws the same document twice; the expected labels show that page numbering starts
            ' again at 1 on the second run.
            For iRun As Integer = 1 To 2
                Dim oArgs As Printing.PrintPageEventArgs
                ' A new PrintPageEventArgs starts with HasMorePages False, so the loop stops on
                ' the first page for which the handler does not set it.
                Do
                    oArgs = New Printing.PrintPageEventArgs(oGraphics, New Rectangle(40, 40, 747, 1089), New Rectangle(0, 0, 827, 1169), Nothing)
                    CallPrivate(oSingle, "zgPrint_PrintPage", zgPrint.PrintDocument, oArgs)
                    oLabels.Add(CType(zgPrint.GraphPane.GraphObjList("TextLabelPrintPage"), TextObj).Text)
                Loop While oArgs.HasMorePages
            Next
            Assert.Equal({"Seite 1/2", "Seite 2/2", "Seite 1/2", "Seite 2/2"}, oLabels)
            ' Closes any preview dialog still open, so later tests do not find stray forms.
            Application.OpenForms.OfType(Of PrintPreviewDialog).ToList().ForEach(Sub(f) f.Close())
        End Using
    End Sub

    <Fact>
    Public Sub PointListsSplitIntoRowsStartingAtZero()
        ' 3500 values, one per line, repeating 0 to 49.
        Dim sData As String = String.Join(vbCrLf, Enumerable.Range(0, 3500).Select(Function(i) CStr(i Mod 50)))
        Dim oEvery5 As PointPairList = modZEDGraph.StringToPointPairList(sData, 5)
        ' Step 5 keeps indices 0, 5 and so on up to 3495, which makes 700 points; point 2 is index
        ' 10, with X 10 and Y 10 mod 50 = 10.
        Assert.Equal(700, oEvery5.Count)
        Assert.Equal(10.0, oEvery5(2).X)
        Assert.Equal(10.0, oEvery5(2).Y)

        Dim oAll As PointPairList = modZEDGraph.StringToPointPairList(sData, 1)
        Dim aRows() As PointPairList = Nothing
        ' Points per row are 5 * CInt(3500 / 28) = 5 * 125 = 625, which gives (3499 \ 625) + 1 = 6
        ' rows, and the last row holds 3500 - 3125 = 375 points.
        modZEDGraph.ECGSplit(oAll, 5, aRows)
        Assert.Equal(6, aRows.Length)
        Assert.All(aRows, Sub(r) Assert.Equal(0.0, r(0).X))
        Assert.Equal(625, aRows(0).Count)
        Assert.Equal(375, aRows(5).Count)
        Assert.Equal(3499.0 - 5 * 625, aRows(5)(374).X)

        Dim dLow, dHigh As Double
        ' Row 1 covers indices 625 to 1249, a full 0 to 49 cycle of values, so shifting it by -100
        ' gives a minimum of -100 and a maximum of -51.
        modZEDGraph.PointPairList_Increment(aRows(1), -100)
        modZEDGraph.PointPairList_MinMax(aRows(1), dLow, dHigh)
        Assert.Equal(-100.0, dLow)
        Assert.Equal(-51.0, dHigh)
    End Sub

    <Fact>
    Public Sub SpeedInInfoTextIsReplacedOnly()
        ' Only text matching "[0-9.,]+ mm/s" is replaced; the "2,5" after "Sinus" stays because "
        ' mm/s" does not follow it.
        Assert.Equal("A, B (1.1.2000)" & vbNewLine & "Sinus 2,5   72 /min   12,5 mm/s",
                     modZEDGraph.ECGSingleInfoTextUpdateScale("A, B (1.1.2000)" & vbNewLine & "Sinus 2,5   72 /min   25,00 mm/s", "12,5 mm/s"))
    End Sub
End Class
