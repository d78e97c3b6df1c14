' Shows one stored ECG recording of one patient in the zgView chart as horizontal strips stacked
' downward. Each strip carries a "sec" label, and a blue calibration jag sits beside them. The
' same layout can be printed or previewed on 210 × 297 pages. ZedGraph_ShowGraph loads the patient
' and ECG through modDatabase, keeps the unsplit points in mPointListECG and builds the pane.
' ScaleSet_ByMillimeters then sets the grid for a paper speed, cuts the points into strips with
' ECG_CurveSplit, rebuilds the jag and moves the view to the top; resizing, zooming and the scale
' controls all rerun that work from mPointListECG, with mIsScaling keeping the scale combo box
' from re-entering it. ECG_PrintOut clones the pane into zgPrint, re-grids and re-splits it for
' the page, and stores the curve range of each page in mPrintPages. zgPrint_PrintPage then shows
' one range per page, and afterwards the screen view is reloaded from the database.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Text
Imports ZedGraph
Public Class frmECGSingle
    ''' <summary>
    ''' One printed page, as the first and last index into zgPrint's CurveList that the page shows;
    ''' mPrintPages holds one per page starting at index 1, and index 0 is not used as a page.
    ''' </summary>
    Private Structure t_PageCurves
        Dim idxFrom As Integer
        Dim idxTo As Integer
    End Structure
    ''' <summary>
    ''' Label text of the calibration jag curve; CurveList looks curves up by label, so the jag can
    ''' be found again after the other curves are cleared or the jag is re-added.
    ''' </summary>
    Private Const cTxtCalibrationJag As String = "CalibrationJag"
    ''' <summary>
    ''' Tags of the TextObj items; GraphObjList lookups by these tags find the per-strip second
    ''' labels, the two header texts and the page number.
    ''' </summary>
    Private Const cTxtSeconds As String = "TextLabelSeconds"
    Private Const cTxtECGInfo As String = "TextLabelECGInfo"
    Private Const cTxtECGDateTime As String = "TextLabelECGDateTime"
    Private Const cTxtPrintPage As String = "TextLabelPrintPage"
    ''' <summary>
    ''' Print-only chart, rebuilt on each ECG_PrintOut from a clone of zgView's pane and disposed at
    ''' the start of the next one.
    ''' </summary>
    Private zgPrint As ZedGraphControl
    ''' <summary>
    ''' Unsplit ECG points from the last successful ZedGraph_ShowGraph; every split starts again
    ''' from this list, and while it is Nothing, ECG_CurveSplit and zgPrint_CurveSplit return at
    ''' once.
    ''' </summary>
    Private mPointListECG As ZedGraph.PointPairList
    ''' <summary>
    ''' True while ScaleSet_ByMillimeters redraws; the combo box handler and nested calls return
    ''' early, so writing the combo box text inside that method does not start a second pass.
    ''' </summary>
    Private mIsScaling As Boolean
    Private mPatientID As Integer
    Private mEcgID As Integer
    ''' <summary>
    ''' Current paper speed in mm/s, e.g. 25; Grid_Resize divides by it, and ScaleSet_ByMillimeters
    ''' rejects zero and negative values before storing it.
    ''' </summary>
    Private mScale As Double
    ''' <summary>
    ''' Top of the rebuilt calibration jag plus 25, used as the upward scroll limit of zgView.
    ''' </summary>
    Private mCurveMax As Double
    ''' <summary>
    ''' Number of the page being printed, counted from 1; set to 0 before printing starts and again
    ''' after the last page.
    ''' </summary>
    Private mPrintPageCurrent As Integer
    Private mPrintPages() As t_PageCurves
    ''' <summary>
    ''' Screen grid colours, shared by the first pane setup and ZedGraph_CurveScale; the printout
    ''' uses black and gray instead.
    ''' </summary>
    Private mColorGridMajor As Color
    Private mColorGridMinor As Color
    Public Sub New()
        ' Runs before InitializeComponent, so whatever language it sets is already in place when
        ' the designer code builds the controls and assigns their texts.
        modSettings.LanguageSet()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        ToolStripButtonReturn.ToolTipText = ToolStripButtonReturn.Text
        ' Each tool tip repeats its item's own text, so tool tips follow the same language as the
        ' captions.
        ToolStripButtonZoomIn.ToolTipText = ToolStripButtonZoomIn.Text
        ToolStripButtonZoomOut.ToolTipText = ToolStripButtonZoomOut.Text
        ToolStripButtonZoomReset.ToolTipText = ToolStripButtonZoomReset.Text
        ToolStripButtonSaveImage.ToolTipText = ToolStripButtonSaveImage.Text
        ToolStripButtonPrint.ToolTipText = ToolStripButtonPrint.Text
        SaveImageToolStripMenuItem.ToolTipText = SaveImageToolStripMenuItem.Text
        PrintPreviewToolStripMenuItem.ToolTipText = PrintPreviewToolStripMenuItem.Text
        PrintToolStripMenuItem.ToolTipText = PrintToolStripMenuItem.Text
        ReturnToolStripMenuItem.ToolTipText = ReturnToolStripMenuItem.Text
        ZoomInToolStripMenuItem.ToolTipText = ZoomInToolStripMenuItem.Text
        ZoomOutToolStripMenuItem.ToolTipText = ZoomOutToolStripMenuItem.Text
        ZoomResetToolStripMenuItem.ToolTipText = ZoomResetToolStripMenuItem.Text
        ' Grid colours are picked once here and reused by every later grid setup on screen.
        mColorGridMajor = System.Drawing.Color.FromArgb(255, 180, 180)
        mColorGridMinor = System.Drawing.Color.FromArgb(200, 200, 255)
        ' The zoom buttons, their menu items and the separator before them start hidden, although
        ' ZoomIn and ZoomOut stay wired to their click events.
        ToolStripSeparator3.Visible = False
        ToolStripButtonZoomOut.Visible = False
        ToolStripButtonZoomIn.Visible = False
        ToolStripButtonZoomReset.Visible = False
        ToolStripMenuItem2.Visible = False
        ZoomInToolStripMenuItem.Visible = False
        ZoomOutToolStripMenuItem.Visible = False
        ZoomResetToolStripMenuItem.Visible = False
    End Sub
    Private Sub frmECGSingle_Load(sender As Object, e As EventArgs) Handles Me.Load
        ToolStripButtonZoomReset.Visible = False
        ZoomResetToolStripMenuItem.Visible = False
    End Sub
    ''' <summary>
    ''' Removes two entries from ZedGraph's built-in context menu, the ones tagged "show_val" and
    ''' "set_default"; all other entries stay.
    ''' </summary>
    Private Sub ZedGraphControl1_ContextMenuBuilder(ByVal sender As ZedGraph.ZedGraphControl, ByVal menuStrip As ContextMenuStrip, ByVal mousePt As System.Drawing.Point, ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles zgView.ContextMenuBuilder
        Dim tmpItem As ToolStripMenuItem
        ' Each loop stops right after its Remove, because changing Items while For Each is still
        ' walking it would break the enumeration; when a tag is absent, the loop just ends without
        ' removing anything.
        For Each tmpItem In menuStrip.Items
            If tmpItem.Tag = "show_val" Then
                menuStrip.Items.Remove(tmpItem)
                Exit For
            End If
        Next
        For Each tmpItem In menuStrip.Items
            If tmpItem.Tag = "set_default" Then
                menuStrip.Items.Remove(tmpItem)
                Exit For
            End If
        Next
    End Sub
    Private Sub ECGSingle_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' A minimised form has an empty client area, which would give zgView a zero or negative
        ' size, so the layout stays as it was until the form is restored.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        With zgView
            .Top = ToolStrip1.Top + ToolStrip1.Height
            .Left = 0
            .Height = ClientSize.Height - .Top
            .Width = ClientSize.Width - .Left
        End With
        ' The strips are recut for the new size, because Grid_Resize derives the X range from the
        ' pane's pixel width.
        ECG_CurveSplit()
    End Sub
    ''' <summary>
    ''' Loads one ECG and builds the whole screen chart; if the patient or the ECG record can't be
    ''' read, it returns before touching the chart, so the previous display stays.
    ''' </summary>
    Public Sub ZedGraph_ShowGraph(ByVal iPatientID As Integer, ByVal iEcgID As Integer)
        Dim pointPairsBase As ZedGraph.PointPairList = New ZedGraph.PointPairList()
        Dim pointPairs As ZedGraph.PointPairList = New ZedGraph.PointPairList()
        Dim txtLabelSeconds As ZedGraph.TextObj = New ZedGraph.TextObj
        Dim txtLabelECGInfo As ZedGraph.TextObj = New ZedGraph.TextObj
        Dim txtLabelECGDateTime As ZedGraph.TextObj = New ZedGraph.TextObj
        Dim myCurve As ZedGraph.LineItem
        Dim myCurveBase As ZedGraph.LineItem
        Dim ecgRec As modDatabase.t_PatientECG
        Dim ecgHead() As String
        Dim gridDashOn As Double = 72
        Dim patientRec As modDatabase.t_Patient
        If Not modDatabase.Patient_GetFromDB(iPatientID, patientRec) Then
            Exit Sub
        End If
        ' mPatientID is stored before the ECG read, so a failed ECG read leaves the new patient ID
        ' paired with the previous mEcgID.
        mPatientID = iPatientID
        Dim readSucc As Boolean = modDatabase.PatientECG_GetOneFromDB(iEcgID, ecgRec)
        If Not readSucc Then Exit Sub
        mEcgID = iEcgID
        ' The raw data string becomes the single point list that the X range set here and every
        ' later split start from.
        pointPairs = modZEDGraph.StringToPointPairList(ecgRec.Data, 1)
        mPointListECG = pointPairs
        With zgView
            .Top = ToolStrip1.Top + ToolStrip1.Height
            .Left = 0
            .Height = ClientSize.Height - .Top
            .Width = ClientSize.Width - .Left
            .IsEnableHEdit = False
            .IsEnableSelection = False
            .IsEnableVEdit = False
        End With
        With zgView.GraphPane
            .GraphObjList.Clear()
            .Title.Text = ""
            .Border.IsVisible = True
            .IsFontsScaled = False
            .Legend.IsVisible = False
            ' A top margin of 75 leaves room above the chart for the header texts placed at pane
            ' fraction 0.01.
            With .Margin
                .Left = 20
                .Top = 75
                .Right = 0
                .Bottom = 0
            End With
        End With
        With zgView.GraphPane.XAxis
            .Title.Text = ""
            ' Scale numbers are drawn in white and the tics have size 0, so only the grid lines
            ' are visible on the axes.
            .Scale.FontSpec.FontColor = Color.White
            .MinorTic.Size = 0
            .MajorTic.Size = 0
            .MajorGrid.Color = mColorGridMajor
            ' With DashOff at 0, every grid line is drawn solid whatever DashOn is.
            .MajorGrid.DashOn = gridDashOn
            .MajorGrid.DashOff = 0
            .MajorGrid.IsZeroLine = False
            .MajorGrid.IsVisible = True
            .MinorGrid.Color = mColorGridMinor
            .MinorGrid.DashOn = gridDashOn
            .MinorGrid.DashOff = 0
            .MinorGrid.IsVisible = True
        End With
        With zgView.GraphPane.YAxis
            .Title.Text = ""
            .Scale.FontSpec.FontColor = Color.White
            .MinorTic.Size = 0
            .MajorTic.Size = 0
            .MajorGrid.Color = mColorGridMajor
            .MajorGrid.DashOn = gridDashOn
            .MajorGrid.DashOff = 0
            .MajorGrid.IsZeroLine = False
            .MajorGrid.IsVisible = True
            .MinorGrid.Color = mColorGridMinor
            .MinorGrid.DashOn = gridDashOn
            .MinorGrid.DashOff = 0
            .MinorGrid.IsVisible = True
        End With
        If readSucc Then
            ' The header is split on "/" and fields 4, 8, 21 and 23 are read by position, so a
            ' header with fewer than 24 fields raises an index error, and non-numeric text in
            ' fields 4 or 8 fails the CInt and CShort conversions.
            ecgHead = ecgRec.Head.Split("/")
            With txtLabelECGInfo
                .Tag = cTxtECGInfo
                ' Starts with the text "6,25 mm/s"; ScaleSet_ByMillimeters later rewrites the
                ' scale part through ECGSingleInfoTextUpdateScale.
                .Text = modZEDGraph.ECGSingleInfoText(patientRec, ecgHead(21), ecgHead(23), "6,25 mm/s")
                .Location.AlignH = ZedGraph.AlignH.Left
                .Location.AlignV = ZedGraph.AlignV.Top
                .Location.CoordinateFrame = ZedGraph.CoordType.PaneFraction
                ' PaneFraction places the text 0.08 across and 0.01 down the whole pane, anchored
                ' at its left edge; the date text at 0.97 is anchored at its right edge instead.
                .Location.TopLeft = New PointF(0.08, 0.01)
                .FontSpec.Border.IsVisible = False
                .FontSpec.Size = 14
                .FontSpec.Fill = New ZedGraph.Fill(System.Drawing.Color.Transparent)
                .FontSpec.StringAlignment = StringAlignment.Near
            End With
            zgView.GraphPane.GraphObjList.Add(txtLabelECGInfo)
            With txtLabelECGDateTime
                .Tag = cTxtECGDateTime
                .Text = modZEDGraph.ECGSingleDateTimeText(CInt(ecgHead(4)), pointPairs.Count, CShort(ecgHead(8)))
                .Location.AlignH = ZedGraph.AlignH.Right
                .Location.AlignV = ZedGraph.AlignV.Top
                .Location.CoordinateFrame = ZedGraph.CoordType.PaneFraction
                .Location.TopLeft = New PointF(0.97, 0.01)
                .FontSpec.Border.IsVisible = False
                .FontSpec.Size = 14
                .FontSpec.Fill = New ZedGraph.Fill(System.Drawing.Color.Transparent)
                .FontSpec.StringAlignment = StringAlignment.Near
            End With
            zgView.GraphPane.GraphObjList.Add(txtLabelECGDateTime)
        End If
        ' This first jag uses whatever major steps the axes have at this moment;
        ' ScaleSet_ByMillimeters below removes it and builds a new one from the grid of the chosen
        ' speed.
        pointPairsBase = ECGCalibrationJagGet(CInt(ecgHead(8)), 25)
        myCurveBase = zgView.GraphPane.AddCurve("", pointPairsBase, Color.Blue)
        ' The label, not the empty title passed to AddCurve, is what CurveList(cTxtCalibrationJag)
        ' finds later.
        myCurveBase.Label.Text = cTxtCalibrationJag
        myCurveBase.Line.Width = 2
        myCurveBase.Symbol.IsVisible = False
        myCurve = zgView.GraphPane.AddCurve("", pointPairs, Color.Blue)
        myCurve.Line.Width = 1
        myCurve.Symbol.IsVisible = False
        With txtLabelSeconds
            .Tag = cTxtSeconds
            .Text = "0 sec"
            .Location.CoordinateFrame = ZedGraph.CoordType.AxisXYScale
            ' Placed left of the data at X -40, level with the first point of curve 0, which here
            ' is the jag; ECG_CurveSplit removes it and adds one label per strip.
            .Location.TopLeft = New PointF(-40, CSng(zgView.GraphPane.CurveList(0).Points(0).Y))
            .FontSpec.Border.IsVisible = True
            .FontSpec.Size = 12
            .FontSpec.Fill = New ZedGraph.Fill(System.Drawing.Color.White)
            .FontSpec.StringAlignment = StringAlignment.Near
        End With
        zgView.GraphPane.GraphObjList.Add(txtLabelSeconds)
        With zgView.GraphPane
            .YAxis.Scale.MinAuto = True
            .YAxis.Scale.MaxAuto = True
            .XAxis.Scale.Min = 0
            ' One X unit per point, so the whole recording spans the axis until the grid setup
            ' replaces the range.
            .XAxis.Scale.Max = pointPairs.Count
            .AxisChange()
        End With
        zgView.Invalidate()
        ' Format writes 25 with two decimals in the current culture's notation, and
        ' ScaleSet_ByMillimeters reads it back with the same culture.
        ScaleSet_ByMillimeters(Format(25, "##.00"))
        ECG_MoveTopLeft()
    End Sub
    Private Sub ReturnToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReturnToolStripMenuItem.Click
        Me_Close()
    End Sub
    Private Sub ToolStripButtonReturn_Click(sender As Object, e As EventArgs) Handles ToolStripButtonReturn.Click
        Me_Close()
    End Sub
    Private Sub Me_Close()
        Me.Close()

    End Sub
    ''' <summary>
    ''' Each scale item passes its own caption, so a caption must hold a number, optionally followed
    ''' by "mm/s".
    ''' </summary>
    Private Sub ToolStripMenuItemScale14_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemScale14.Click
        ScaleSet_ByMillimeters(ToolStripMenuItemScale14.Text)
    End Sub
    Private Sub ToolStripMenuItemScale12_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemScale12.Click
        ScaleSet_ByMillimeters(ToolStripMenuItemScale12.Text)
    End Sub
    Private Sub ToolStripMenuItemScale1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemScale1.Click
        ScaleSet_ByMillimeters(ToolStripMenuItemScale1.Text)
    End Sub
    Private Sub ToolStripMenuItemScale2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemScale2.Click
        ScaleSet_ByMillimeters(ToolStripMenuItemScale2.Text)
    End Sub
    Private Sub ToolStripMenuItemScale4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemScale4.Click
        ScaleSet_ByMillimeters(ToolStripMenuItemScale4.Text)
    End Sub
    Private Sub ToolStripComboBoxScale_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolStripComboBoxScale.SelectedIndexChanged
        ' True while ScaleSet_ByMillimeters writes the combo box text itself; returning here stops
        ' that write from starting a second pass.
        If mIsScaling Then Exit Sub
        ScaleSet_ByMillimeters(ToolStripComboBoxScale.Text)
    End Sub
    Private Sub ToolStripButtonPrint_Click(sender As Object, e As EventArgs) Handles ToolStripButtonPrint.Click
        ECG_PrintOut(False)
    End Sub
    Private Sub PrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem.Click
        ECG_PrintOut(False)
    End Sub
    Private Sub PrintPreviewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        ECG_PrintOut(True)
    End Sub
    ''' <summary>
    ''' Applies a paper speed given as text: "25", "25 mm/s" and "25.00 mm/s" all give 25. The steps
    ''' run in a fixed order: first the grid and X range, then the menu state, then the strip split
    ''' that reads that range. After that come a jag rebuilt from the new grid steps, and finally
    ''' the scroll limit, the header text and the top alignment.
    ''' </summary>
    Private Sub ScaleSet_ByMillimeters(ByVal millimeterPerSecond As String)
        ' The " mm/s" suffix is added when missing so the check marks and the combo box use one
        ' form; it is stripped again for the number, whose String-to-Double conversion follows the
        ' current culture and throws on non-numeric text.
        If Not millimeterPerSecond.Contains("mm/s") Then
            millimeterPerSecond = millimeterPerSecond & " mm/s"
        End If
        Dim unitValue As Double = millimeterPerSecond.Replace("mm/s", "")
        ' Zero or negative speeds are ignored before mScale changes, which keeps the divisions by
        ' mScale in Grid_Resize away from zero.
        If unitValue <= 0 Then Exit Sub
        mScale = unitValue
        ' A nested call still updates mScale but leaves the redraw to the outer call.
        If mIsScaling Then Exit Sub
        mIsScaling = True
        ZedGraph_CurveScale(unitValue)
        ToolStrip_ScaleSetChecked(millimeterPerSecond)
        ToolStripComboBoxScale.Text = millimeterPerSecond
        ECG_CurveSplit()
        Dim myCurve As ZedGraph.CurveItem
        Dim myPntLst As ZedGraph.PointPairList
        ' The old jag is found by its label and replaced, since its step sizes come from the major
        ' steps ZedGraph_CurveScale just set.
        myCurve = zgView.GraphPane.CurveList(cTxtCalibrationJag)
        If myCurve IsNot Nothing Then
            zgView.GraphPane.CurveList.Remove(myCurve)
            ' CInt rounds half to even, so 6.25 gives 6 and 12.5 gives 12, matching the cases in
            ' ECGCalibrationJagGet.
            myPntLst = ECGCalibrationJagGet(125, CInt(unitValue))
            ' AddCurve appends, so from here on the jag is the last curve and curve 0 is the first
            ' strip, which is what ECG_MoveTopLeft below reads as curve 0.
            myCurve = zgView.GraphPane.AddCurve("", myPntLst, Color.Blue)
            myCurve.Label.Text = cTxtCalibrationJag
            DirectCast(myCurve, ZedGraph.LineItem).Line.Width = 2
            DirectCast(myCurve, ZedGraph.LineItem).Symbol.IsVisible = False
            ' Point 2 is the top of the jag's pulse; with the 25 mm/s steps of X 200 and Y 400,
            ' the jag rises from 1100 to 1900, so mCurveMax is 1925.
            mCurveMax = myCurve.Points(2).Y + 25
        End If
        ' Replaces the upward limit that ECG_CurveSplit derived from the old jag.
        zgView.ScrollMaxY = mCurveMax
        Dim txtECGInfo As ZedGraph.TextObj = CType(zgView.GraphPane.GraphObjList(cTxtECGInfo), ZedGraph.TextObj)
        If txtECGInfo IsNot Nothing Then
            txtECGInfo.Text = modZEDGraph.ECGSingleInfoTextUpdateScale(txtECGInfo.Text, millimeterPerSecond)
        End If
        zgView.Invalidate()
        ECG_MoveTopLeft()
        zgView.Focus()
        mIsScaling = False
    End Sub
    ''' <summary>
    ''' Checks exactly the scale items whose text equals the given string and unchecks all others,
    ''' so a string that no menu item carries leaves every item unchecked.
    ''' </summary>
    Private Sub ToolStrip_ScaleSetChecked(ByVal sToolStripText As String)
        For Each toolStripItem As ToolStripMenuItem In ScaleToolStripMenuItem.DropDownItems
            If toolStripItem.Text = sToolStripText Then
                toolStripItem.CheckState = System.Windows.Forms.CheckState.Checked
                toolStripItem.Checked = True
                toolStripItem.Invalidate()
            Else
                toolStripItem.CheckState = System.Windows.Forms.CheckState.Unchecked
                toolStripItem.Checked = False
                toolStripItem.Invalidate()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fits the axes to the pane's pixel size at the current speed. Example at 25 mm/s with a 1000
    ''' × 600 pixel Rect: Y spans 600 × 25 / 25 × 2.3 = 1380 below the current top, and X runs from
    ''' 0 to 1000 × 1.1 = 1100. At 50 mm/s both spans halve, to 690 and 550.
    ''' </summary>
    Private Sub Grid_Resize()
        Dim pane As ZedGraph.GraphPane
        Dim scaleCorrection As Double
        pane = zgView.GraphPane
        With pane
            ' Assigning Max to itself switches off ZedGraph's automatic maximum, so the top edge
            ' stays put while Min is moved and AxisChange runs.
            .YAxis.Scale.Max = .YAxis.Scale.Max
            .YAxis.Scale.Min = .YAxis.Scale.Max - .Rect.Height
            scaleCorrection = .YAxis.Scale.Max - .YAxis.Scale.Min
            scaleCorrection = scaleCorrection * 25 / mScale
            .YAxis.Scale.Min = .YAxis.Scale.Max - scaleCorrection * 2.3
            .XAxis.Scale.Min = 0
            .XAxis.Scale.Max = .Rect.Width
            scaleCorrection = .XAxis.Scale.Max - .XAxis.Scale.Min
            scaleCorrection = scaleCorrection * 25 / mScale
            .XAxis.Scale.Max = scaleCorrection + (scaleCorrection * 0.1)
        End With
        zgView.AxisChange()
    End Sub
    Private Sub ECG_CurveSplit()
        If mPointListECG Is Nothing Then Exit Sub
        SecondLabels_Remove(zgView)
        Dim pointsSplit() As ZedGraph.PointPairList
        Dim myCurve As ZedGraph.LineItem
        Dim myCurveBase As ZedGraph.LineItem
        Dim txtLabelSeconds As ZedGraph.TextObj
        Dim ecgSec As Integer
        Dim ecgSecLabel As Integer
        Dim ecgSecStepsUsed As Integer
        Dim ecgPrevSegmentPosHigh As Double
        Dim ptPosLow As Double
        Dim ptPosHigh As Double
        myCurveBase = zgView.GraphPane.CurveList(cTxtCalibrationJag)
        zgView.GraphPane.CurveList.Clear()
        zgView.GraphPane.CurveList.Add(myCurveBase)
        zgView.GraphPane.XAxis.Scale.Min = 0
        ' Width is counted in chunks of Count / 28 points; with fewer than 15 points, CLng rounds
        ' that chunk size to 0 and the integer division throws.
        Dim xRange As Long = CLng(zgView.GraphPane.XAxis.Scale.Max - zgView.GraphPane.XAxis.Scale.Min)
        Dim setRange As Long
        ecgSecStepsUsed = xRange \ CLng(mPointListECG.Count / 28)
        If ecgSecStepsUsed < 1 Then ecgSecStepsUsed = 1
        ' The range is first snapped to whole chunks. Grid_Resize then recomputes it from the
        ' pixel width, so the chunk count is taken again below.
        setRange = ecgSecStepsUsed * (mPointListECG.Count / 28)
        zgView.GraphPane.XAxis.Scale.Max = setRange
        Grid_Resize()
        xRange = CLng(zgView.GraphPane.XAxis.Scale.Max - zgView.GraphPane.XAxis.Scale.Min)
        ' Example with 28000 points, so chunks of 1000: the 7000 range from ZedGraph_CurveScale
        ' first gives 7 chunks, but Grid_Resize on a 1000-pixel-wide pane at 25 mm/s leaves 0 to
        ' 1100, so each strip gets 1 chunk. A range under one chunk is raised to 1.
        ecgSecStepsUsed = xRange \ CLng(mPointListECG.Count / 28)
        If ecgSecStepsUsed <= 0 Then ecgSecStepsUsed = 1
        ' ECGSplit fills pointsSplit; Nothing entries are skipped, so they neither draw a strip
        ' nor advance the second count.
        modZEDGraph.ECGSplit(mPointListECG, ecgSecStepsUsed, pointsSplit)
        For ecgSec = 0 To pointsSplit.GetUpperBound(0)
            If Not pointsSplit(ecgSec) Is Nothing Then
                ' Strip n is first incremented by -150 × n. If its top still reaches the previous
                ' strip's bottom (ecgPrevSegmentPosHigh holds that bottom, not a top), it is
                ' incremented again to leave a gap of 20. Example: previous bottom -300 and top
                ' -250 give an extra increment of CInt(-300 + 250 - 20) = -70.
                modZEDGraph.PointPairList_Increment(pointsSplit(ecgSec), (0 - ecgSec) * 150)
                modZEDGraph.PointPairList_MinMax(pointsSplit(ecgSec), ptPosLow, ptPosHigh)
                If ecgSec > 0 And ptPosHigh >= ecgPrevSegmentPosHigh Then
                    modZEDGraph.PointPairList_Increment(pointsSplit(ecgSec), CInt(ecgPrevSegmentPosHigh - ptPosHigh - 20))
                    modZEDGraph.PointPairList_MinMax(pointsSplit(ecgSec), ptPosLow, ptPosHigh)
                End If
                ecgPrevSegmentPosHigh = ptPosLow
                myCurve = zgView.GraphPane.AddCurve("", pointsSplit(ecgSec), Color.Blue)
                With myCurve
                    .Line.Width = 1
                    .Symbol.IsVisible = False
                End With
                txtLabelSeconds = New ZedGraph.TextObj
                With txtLabelSeconds
                    .Tag = cTxtSeconds
                    ' Labels count chunks, so with 2 chunks per strip they read 0, 2 and 4 sec.
                    .Text = ecgSecLabel.ToString & " sec"
                    .Location.CoordinateFrame = ZedGraph.CoordType.AxisXYScale
                    Dim textPosXOffset As Double
                    ' Only these five exact speeds choose an offset; slower speeds push the label
                    ' further left of X 0.
                    Select Case mScale
                        Case 6.25
                            textPosXOffset = -90
                        Case 12.5
                            textPosXOffset = -55
                        Case 25
                            textPosXOffset = -30
                        Case 50
                            textPosXOffset = -15
                        Case 100
                            textPosXOffset = -10
                    End Select
                    .Location.TopLeft = New PointF(textPosXOffset, CSng(myCurve.Points(0).Y))
                    .FontSpec.Border.IsVisible = False
                    .FontSpec.Size = 12
                    .FontSpec.Fill = New ZedGraph.Fill(System.Drawing.Color.Transparent)
                    .FontSpec.StringAlignment = StringAlignment.Near
                End With
                zgView.GraphPane.GraphObjList.Add(txtLabelSeconds)
                ecgSecLabel += ecgSecStepsUsed
            End If
        Next ecgSec
        ' Curve 0 is the jag added back first, so upward scrolling stops 50 above its top; the
        ' last curve is the lowest strip, so downward scrolling stops 50 below it.
        myCurve = zgView.GraphPane.CurveList(0)
        If myCurve IsNot Nothing Then
            myCurve.GetRange(Nothing, Nothing, Nothing, ptPosHigh, False, False, zgView.GraphPane)
            zgView.ScrollMaxY = ptPosHigh + 50
        End If
        myCurve = zgView.GraphPane.CurveList(zgView.GraphPane.CurveList.Count - 1)
        If myCurve IsNot Nothing Then
            myCurve.GetRange(Nothing, Nothing, ptPosLow, Nothing, False, False, zgView.GraphPane)
            zgView.ScrollMinY = ptPosLow - 50
        End If
        zgView.Invalidate()
        zgView.Update()
    End Sub
    Private Sub ToolStripButtonZoomOut_Click(sender As Object, e As EventArgs) Handles ToolStripButtonZoomOut.Click
        ZoomOut()
    End Sub
    Private Sub ZoomOutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZoomOutToolStripMenuItem.Click
        ZoomOut()
    End Sub
    ''' <summary>
    ''' ZoomPane with factor 1.1 zooms out and 0.9 zooms in about the given point, after which the
    ''' strips are recut and the view is realigned to the top.
    ''' </summary>
    Private Sub ZoomOut()
        zgView.ZoomPane(zgView.GraphPane, 1.1, New System.Drawing.PointF(), False)
        ECG_CurveSplit()
        zgView.GraphPane.AxisChange()
        zgView.Refresh()
        ECG_MoveTopLeft()
    End Sub
    Private Sub ToolStripButtonZoomIn_Click(sender As Object, e As EventArgs) Handles ToolStripButtonZoomIn.Click
        ZoomIn()
    End Sub
    Private Sub ZoomInToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZoomInToolStripMenuItem.Click
        ZoomIn()
    End Sub
    Private Sub ZoomIn()
        zgView.ZoomPane(zgView.GraphPane, 0.9, New System.Drawing.PointF(), False)
        ECG_CurveSplit()
        zgView.GraphPane.AxisChange()
        zgView.Refresh()
        ECG_MoveTopLeft()
    End Sub
    Private Sub ToolStripButtonSaveImage_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSaveImage.Click
        ZedGraph_SaveImage()
    End Sub
    Private Sub SaveImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveImageToolStripMenuItem.Click
        ZedGraph_SaveImage()
    End Sub
    ''' <summary>
    ''' Suggests "Surname, Forename" of the stored patient as the file name in ZedGraph's save
    ''' dialog; if the patient can't be read, the dialog keeps its previous name.
    ''' </summary>
    Private Sub ZedGraph_SaveImage()
        Dim patientRec As modDatabase.t_Patient
        If modDatabase.Patient_GetFromDB(mPatientID, patientRec) Then
            zgView.SaveFileDialog.FileName = patientRec.Surname & ", " & patientRec.Forename
        End If
        zgView.SaveAsBitmap()
    End Sub
    ''' <summary>
    ''' Puts the Y axis top just above whichever is higher, curve 0 or the jag, keeping the axis
    ''' span. Curve 0 is the first strip after ScaleSet_ByMillimeters has re-added the jag at the
    ''' end, but the jag itself after a plain ECG_CurveSplit. Example: a jag top of 1900 and a strip
    ''' top of 1000 give an axis top of 1910; a strip top of 2000 gives 2010.
    ''' </summary>
    Private Sub ECG_MoveTopLeft()
        Dim myCurveBase As ZedGraph.CurveItem = zgView.GraphPane.CurveList(cTxtCalibrationJag)
        Dim myCrrntCurve As ZedGraph.CurveItem = zgView.GraphPane.CurveList(0)
        Dim dMinPosY As Double
        ' dMinPosY receives the curve's Y maximum despite its name.
        Call myCrrntCurve.GetRange(0, 0, 0, dMinPosY, False, False, zgView.GraphPane)
        Dim posDiff As Int16 = 5
        If dMinPosY > myCurveBase.Points(2).Y + posDiff Then
            dMinPosY = dMinPosY + posDiff
        Else
            dMinPosY = myCurveBase.Points(2).Y + posDiff
        End If
        With zgView.GraphPane
            Dim rngYMax As Double = .YAxis.Scale.Max - .YAxis.Scale.Min
            .YAxis.Scale.Max = dMinPosY + posDiff
            .YAxis.Scale.Min = .YAxis.Scale.Max - rngYMax
        End With
        zgView.GraphPane.AxisChange()
    End Sub
    ''' <summary>
    ''' Print-side alignment: scrolls zgPrint so that curve idxCurve's top sits 5 units below the
    ''' axis top, keeping the span; an index outside the list changes nothing, but AxisChange still
    ''' runs.
    ''' </summary>
    Private Sub ECG_MoveTopLeft_ByIndex(idxCurve As Integer)
        If idxCurve < 0 Or idxCurve > zgPrint.GraphPane.CurveList.Count - 1 Then Exit Sub
        Dim myCurve As ZedGraph.CurveItem = zgPrint.GraphPane.CurveList(idxCurve)
        If myCurve IsNot Nothing Then
            Dim dMin As Double
            Dim dMax As Double
            Call myCurve.GetRange(0, 0, dMin, dMax, False, False, zgPrint.GraphPane)
            With zgPrint.GraphPane
                Dim rngYMax As Double = .YAxis.Scale.Max - .YAxis.Scale.Min
                .YAxis.Scale.Max = dMax + 5
                .YAxis.Scale.Min = .YAxis.Scale.Max - rngYMax
            End With
        End If
        zgPrint.GraphPane.AxisChange()
    End Sub
    ''' <summary>
    ''' Makes only curves idxFrom to idxTo of zgPrint visible. Bounds outside the list are clamped,
    ''' -1 as idxTo means the last curve, and reversed bounds are swapped. Since zgPrint's curve 0
    ''' is the jag, the jag shows only on a page whose range starts at 0.
    ''' </summary>
    Private Sub ECG_CurvesShow(ByVal idxFrom As Integer, ByVal idxTo As Integer)
        If idxFrom < 0 Or idxFrom = -1 Then
            idxFrom = 0
        ElseIf idxFrom > zgPrint.GraphPane.CurveList.Count - 1 Then
            idxFrom = zgPrint.GraphPane.CurveList.Count - 1
        End If
        If idxTo > zgPrint.GraphPane.CurveList.Count - 1 Or idxTo = -1 Then
            idxTo = zgPrint.GraphPane.CurveList.Count - 1
        End If
        If idxFrom > idxTo Then
            Dim idxTmp As Integer = idxTo
            idxTo = idxFrom
            idxFrom = idxTmp
        End If
        Dim isVisible As Boolean
        For idxCurve = 0 To (zgPrint.GraphPane.CurveList.Count - 1)
            If idxCurve >= idxFrom And idxCurve <= idxTo Then
                isVisible = True
            Else
                isVisible = False
            End If
            Dim myGrafCurve As ZedGraph.LineItem = zgPrint.GraphPane.CurveList(idxCurve)
            If myGrafCurve IsNot Nothing Then
                myGrafCurve.IsVisible = isVisible
            End If
        Next
    End Sub
    ''' <summary>
    ''' A GraphObjList lookup by tag returns one object at a time, so the loop repeats until no
    ''' object tagged cTxtSeconds is left; a Nothing control is ignored.
    ''' </summary>
    Private Sub SecondLabels_Remove(ByRef zg As ZedGraphControl)
        If zg Is Nothing Then
            Exit Sub
        End If
        Dim myTxtLabel As ZedGraph.TextObj
        Do
            myTxtLabel = DirectCast(zg.GraphPane.GraphObjList(cTxtSeconds), ZedGraph.TextObj)
            If myTxtLabel IsNot Nothing Then
                zg.GraphPane.GraphObjList.Remove(myTxtLabel)
            End If
        Loop Until myTxtLabel Is Nothing
    End Sub
    ''' <summary>
    ''' Sets the on-screen grid steps. With 28000 points at 25 mm/s, maxRange is 1000, the X steps
    ''' are 40 and 200, and the Y steps 80 and 400. The X maximum set here, 1000 × Int(175 / 25) =
    ''' 7000, is replaced by Grid_Resize.
    ''' </summary>
    Private Sub ZedGraph_CurveScale(ByVal millimeterPerSecond As Double)
        If millimeterPerSecond <= 0 Then Exit Sub
        Dim scaleMajorMinor As Double
        Dim minGridDashOn As Double
        Dim colorMajor As Color
        Dim colorMinor As Color
        scaleMajorMinor = 175 / millimeterPerSecond
        colorMinor = mColorGridMinor
        colorMajor = mColorGridMajor
        Dim maxRange As Double
        ' mPointListECG must already be set, as its Count is read here without a Nothing check.
        maxRange = (mPointListECG.Count / 28)
        Dim minTick As Double
        Dim maxTick As Double
        minTick = maxRange / millimeterPerSecond
        maxTick = minTick * 5
        minGridDashOn = 72
        With zgView.GraphPane.XAxis
            .MinorGrid.Color = colorMinor
            .MinorGrid.DashOn = minGridDashOn
            .MinorGrid.DashOff = 0
            .MinorGrid.IsVisible = True
            .MinorGrid.PenWidth = 0.25
            .MajorGrid.Color = colorMajor
            .MajorGrid.DashOn = minGridDashOn
            .MajorGrid.DashOff = 0
            .MajorGrid.IsZeroLine = False
            .MajorGrid.IsVisible = True
            .MajorGrid.PenWidth = 0.5
            .Scale.Min = 0
            .Scale.Max = maxRange * Int(scaleMajorMinor)
            .Scale.MajorStep = maxTick
            .Scale.MinorStep = minTick
        End With
        With zgView.GraphPane.YAxis
            .MinorGrid.Color = colorMinor
            .MinorGrid.DashOn = minGridDashOn
            .MinorGrid.DashOff = 0
            .MinorGrid.IsVisible = True
            .MinorGrid.PenWidth = 0.25
            .MajorGrid.Color = colorMajor
            .MajorGrid.DashOn = minGridDashOn
            .MajorGrid.DashOff = 0
            .MajorGrid.IsZeroLine = False
            .MajorGrid.IsVisible = True
            .MajorGrid.PenWidth = 0.5
            .Scale.MajorStep = maxTick * 2
            .Scale.MinorStep = minTick * 2
        End With
        zgView.AxisChange()
        ' Grid_Resize then replaces the X maximum and the Y minimum from the pixel size; the steps
        ' set above remain, since assigning them switches off ZedGraph's automatic steps.
        Grid_Resize()
        zgView.Refresh()
    End Sub
    ''' <summary>
    ''' Returns the index just before the first curve whose top is at or below the axis top, clamped
    ''' to 0. Example: curve tops of 1900, 1000 and 850 with an axis top of 950 give 1. If no curve
    ''' qualifies, it returns 0.
    ''' </summary>
    Private Function ECG_CurveFirstVisible() As Integer
        Dim crvYPos As Double
        Dim crvIdFirstPrinted As Integer = 0
        For iCurve = 0 To (zgPrint.GraphPane.CurveList.Count - 1)
            Dim myCurve As ZedGraph.LineItem = zgPrint.GraphPane.CurveList(iCurve)
            If myCurve IsNot Nothing Then
                myCurve.GetRange(Nothing, Nothing, Nothing, crvYPos, False, False, zgPrint.GraphPane)
            End If
            If crvYPos <= zgPrint.GraphPane.YAxis.Scale.Max Then
                crvIdFirstPrinted = iCurve - 1
                Exit For
            End If
        Next
        If crvIdFirstPrinted < 0 Then
            crvIdFirstPrinted = 0
        End If
        Return crvIdFirstPrinted
    End Function
    ''' <summary>
    ''' Returns the index just before the first curve whose bottom reaches the axis bottom, which is
    ''' the last curve before the one cut by the page edge. If no curve reaches the bottom, it
    ''' returns the last index. Example: bottoms of 1100, 700, 300 and -200 with an axis bottom of 0
    ''' give 2.
    ''' </summary>
    Private Function ECG_CurveLastVisible() As Integer
        Dim crvIdLastPrinted As Integer = -1
        Dim crvYPos As Double
        For iCurve = 0 To (zgPrint.GraphPane.CurveList.Count - 1)
            Dim myCurve As ZedGraph.LineItem = zgPrint.GraphPane.CurveList(iCurve)
            If myCurve IsNot Nothing Then
                myCurve.GetRange(Nothing, Nothing, crvYPos, Nothing, False, False, zgPrint.GraphPane)
            End If
            If crvYPos <= zgPrint.GraphPane.YAxis.Scale.Min Then
                crvIdLastPrinted = iCurve - 1
                Exit For
            End If
        Next
        If crvIdLastPrinted = -1 Then
            crvIdLastPrinted = (zgPrint.GraphPane.CurveList.Count - 1)
        ElseIf crvIdLastPrinted < 0 Then
            crvIdLastPrinted = 0
        End If
        Return crvIdLastPrinted
    End Function
    ''' <summary>
    ''' Builds the six-point step pulse drawn as the jag: starting at (50, 1100), a flat run, a rise
    ''' of stepY, a flat top, a fall and a flat run, each flat run stepX wide. The steps come from
    ''' the axes' current major steps, so the grid must be set first. Example at 25 with steps of X
    ''' 200 and Y 400: stepX is 100 and stepY is 800, giving (50,1100) (150,1100) (150,1900)
    ''' (250,1900) (250,1100) (350,1100). A ScalePerMM outside the five cases keeps the raw major
    ''' steps.
    ''' </summary>
    Private Function ECGCalibrationJagGet(ByVal PointsPerSecond As Integer, ByVal ScalePerMM As Integer)
        Dim myPntLst As ZedGraph.PointPairList = New ZedGraph.PointPairList()
        Dim stepX As Double = zgView.GraphPane.XAxis.Scale.MajorStep
        Dim stepY As Double = zgView.GraphPane.YAxis.Scale.MajorStep
        Dim cpx As Single
        Dim cpy As Single
        Select Case ScalePerMM
            Case 6
                stepY = stepY / 2
                stepX = stepX * 1.5 / 12
            Case 12
                stepY = stepY
                stepX = stepX * 1.5 / 6
            Case 25
                stepY = stepY * 2
                stepX = stepX * 1.5 / 3
            Case 50
                stepY = stepY * 2 * 2
                stepX = stepX
            Case 100
                stepY = stepY * 2 * 2 * 2
                stepX = stepX * 2
        End Select
        cpx = 50
        cpy = 1100
        myPntLst.Add(cpx, cpy)
        cpx = cpx + stepX
        myPntLst.Add(cpx, cpy)
        myPntLst.Add(cpx, cpy + stepY)
        cpx = cpx + stepX
        myPntLst.Add(cpx, cpy + stepY)
        myPntLst.Add(cpx, cpy)
        cpx = cpx + stepX
        myPntLst.Add(cpx, cpy)
        Return myPntLst
    End Function
    ''' <summary>
    ''' Printing and preview share this path, drawing from a fresh zgPrint that holds a clone of the
    ''' screen pane. Preview skips the printer dialog and keeps the print document's default
    ''' settings; a cancelled dialog ends the call before any page setup.
    ''' </summary>
    Public Sub ECG_PrintOut(ByVal IsPrintPreview As Boolean)
        If zgPrint IsNot Nothing Then
            zgPrint.Dispose()
        End If
        zgPrint = New ZedGraphControl
        zgPrint.GraphPane = zgView.GraphPane.Clone()
        If Not IsPrintPreview Then

            Dim pdResult As DialogResult
            pdResult = PrintDialog1.ShowDialog(Me)
            If pdResult = DialogResult.Cancel Then
                Exit Sub
            End If
            zgPrint.PrintDocument.PrinterSettings = PrintDialog1.PrinterSettings
        End If
        ' mPrintPages is refilled by zgPrint_PageCountCalc; index 0 stays unused as a page.
        mPrintPageCurrent = 0
        ReDim mPrintPages(0)
        ' The order matters: zgPrint_SetSizePrint sets Chart.Rect, zgPrint_GridScale reads that
        ' rectangle, zgPrint_CurveSplit reads the X range GridScale set, and zgPrint_PageCountCalc
        ' needs the finished curves and the Y span.
        zgPrint_Init()
        ' The handler is attached once per call, to the new control's print document.
        AddHandler zgPrint.PrintDocument.PrintPage, AddressOf zgPrint_PrintPage
        zgPrint_SetSizePrint()
        zgPrint_GridScale(mScale)
        zgPrint_CurveSplit()
        zgPrint_CurveFormat()
        zgPrint_PageCountCalc()
        If Not IsPrintPreview Then
            zgPrint.PrintDocument.Print()
        Else
            zgPrint.DoPrintPreview()
        End If
        ' ZedGraph_ShowGraph's own scaling call resets mScale to 25, so the speed is saved first
        ' and applied again after the view is reloaded.
        Dim printScale As Double
        printScale = mScale
        Application.DoEvents()
        ZedGraph_ShowGraph(mPatientID, mEcgID)
        ScaleSet_ByMillimeters(Format(printScale, "##.00"))
    End Sub
    ''' <summary>
    ''' Sizes the print control to a 210 × 297 page and places the chart inside it.
    ''' PrinterUnitConvert turns the tenths-of-millimetre values into thousandths of an inch as
    ''' integers: 210 → 827 and 297 → 1169, margins 25 → 98 and 20 → 79, and chart 171 → 673 wide
    ''' and 250 → 984 high.
    ''' </summary>
    Private Sub zgPrint_SetSizePrint()
        Dim ecgInfoPosY As Single
        Dim txtLabelPage As New ZedGraph.TextObj
        Dim txtLabelECGInfo As ZedGraph.GraphObj
        Dim txtLabelECGDateTime As ZedGraph.GraphObj
        Dim hardMargnLeft As Single
        Dim hardMargnTop As Single
        Dim marginLeft As Single
        Dim marginTop As Single
        Dim posX As Single
        Dim sizefInch As RectangleF
        Dim vzgPosX As Single
        Dim vzgPosY As Single
        Dim vzgWidth As Single
        Dim vzgHeight As Single
        With zgPrint.PrintDocument.PrinterSettings
            hardMargnTop = .DefaultPageSettings.HardMarginY
            hardMargnLeft = .DefaultPageSettings.HardMarginX
        End With
        With zgPrint.PrintDocument.PrinterSettings
            ' The control is shifted left and up by the printer's hard margins, and the same
            ' margins are subtracted from the chart offset; with a HardMarginX of 20 and a
            ' HardMarginY of 25, the chart starts at (59, 73).
            vzgPosY = .DefaultPageSettings.HardMarginY * -1
            vzgPosX = .DefaultPageSettings.HardMarginX * -1
        End With
        vzgWidth = System.Drawing.Printing.PrinterUnitConvert.Convert(210, PrinterUnit.TenthsOfAMillimeter, PrinterUnit.ThousandthsOfAnInch)
        vzgHeight = System.Drawing.Printing.PrinterUnitConvert.Convert(297, PrinterUnit.TenthsOfAMillimeter, PrinterUnit.ThousandthsOfAnInch)
        zgPrint.Location = New System.Drawing.Point(CInt(vzgPosX), CInt(vzgPosY))
        zgPrint.Size = New System.Drawing.Size(CInt(vzgWidth), CInt(vzgHeight))
        marginTop = System.Drawing.Printing.PrinterUnitConvert.Convert(25, PrinterUnit.TenthsOfAMillimeter, PrinterUnit.ThousandthsOfAnInch)
        marginLeft = System.Drawing.Printing.PrinterUnitConvert.Convert(20, PrinterUnit.TenthsOfAMillimeter, PrinterUnit.ThousandthsOfAnInch)
        vzgWidth = System.Drawing.Printing.PrinterUnitConvert.Convert(171, PrinterUnit.TenthsOfAMillimeter, PrinterUnit.ThousandthsOfAnInch)
        vzgHeight = System.Drawing.Printing.PrinterUnitConvert.Convert(250, PrinterUnit.TenthsOfAMillimeter, PrinterUnit.ThousandthsOfAnInch)

        sizefInch.Y = marginTop - hardMargnTop
        sizefInch.X = marginLeft - hardMargnLeft
        sizefInch.Width = vzgWidth
        sizefInch.Height = vzgHeight
        zgPrint.GraphPane.Chart.Rect = sizefInch
        ' Both header texts keep their Y position and get new X fractions for the page, 0.07 and
        ' 0.9.
        txtLabelECGInfo = zgPrint.GraphPane.GraphObjList(cTxtECGInfo)
        If txtLabelECGInfo IsNot Nothing Then
            ecgInfoPosY = txtLabelECGInfo.Location.TopLeft.Y
            posX = 0.07
            txtLabelECGInfo.Location.TopLeft = New PointF(posX, ecgInfoPosY)
        End If
        txtLabelECGDateTime = zgPrint.GraphPane.GraphObjList(cTxtECGDateTime)
        If txtLabelECGDateTime IsNot Nothing Then
            ecgInfoPosY = txtLabelECGDateTime.Location.TopLeft.Y
            posX = 0.9
            txtLabelECGDateTime.Location.TopLeft = New PointF(posX, ecgInfoPosY)
        End If
        With txtLabelPage
            .Tag = cTxtPrintPage
            ' Starts with page number 1; zgPrint_PrintPage rewrites it as current/total for each
            ' page.
            .Text = modSettings.ResourceStringGet("PrintPageNum").Trim & " " & "1"
            .Location.AlignH = ZedGraph.AlignH.Left
            .Location.AlignV = ZedGraph.AlignV.Top
            .Location.CoordinateFrame = ZedGraph.CoordType.PaneFraction
            .Location.TopLeft = New PointF(0.45, 0.92)
            .FontSpec.Border.IsVisible = False
            .FontSpec.Size = 14
            .FontSpec.Fill = New ZedGraph.Fill(System.Drawing.Color.Transparent)
            .FontSpec.StringAlignment = StringAlignment.Center
        End With
        zgPrint.GraphPane.GraphObjList.Add(txtLabelPage)
        zgPrint.AxisChange()
        zgPrint.Refresh()
    End Sub
    ''' <summary>
    ''' Turns off ZedGraph's fill-page, scale-all and keep-aspect print options, zeroes the margins,
    ''' and hides the borders, tic marks and (in white) the axis numbers; the 200 × 200 size is
    ''' replaced in zgPrint_SetSizePrint.
    ''' </summary>
    Private Sub zgPrint_Init()
        With zgPrint
            .Size = New Size(200, 200)
            .IsEnableHEdit = False
            .IsEnableSelection = False
            .IsEnableVEdit = False
            .IsPrintFillPage = False
            .IsPrintScaleAll = False
            .IsPrintKeepAspectRatio = False
            .BorderStyle = BorderStyle.None
            With .MasterPane
                .Border.IsVisible = False
                .Margin.All = 0
            End With
            With .GraphPane
                .Border.IsVisible = False
                .IsFontsScaled = False
                .Legend.IsVisible = False
                .Margin.All = 0
            End With
            With .GraphPane.XAxis
                .Title.Text = ""
                .Scale.FontSpec.FontColor = Color.White
                .MinorTic.Size = 0
                .MajorTic.Size = 0
            End With
            With .GraphPane.YAxis
                .Title.Text = ""
                .Scale.FontSpec.FontColor = Color.White
                .MinorTic.Size = 0
                .MajorTic.Size = 0
            End With
        End With
    End Sub
    ''' <summary>
    ''' Sets the print grid and axis ranges from the chart rectangle. Example with 28000 points at
    ''' 25 mm/s and a 673-wide chart: the converted width is 170.9, X steps are 40 and 200, and Y
    ''' steps are 80 and 400. X runs from 0 to Int(170.9) × 40 = 6800. The converted height of 249.9
    ''' rounds to 250, so Y spans 250 × 40 × 2 = 20000 below the axis top.
    ''' </summary>
    Private Sub zgPrint_GridScale(ByVal millimeterPerSecond As Double)
        If millimeterPerSecond <= 0 Then Exit Sub
        Dim minorGridSpaceMM As Double
        Dim majorGridSpaceMM As Double
        Dim scaleMajorMinor As Double
        Dim minGridDashOn As Double
        Dim colorMajor As Color
        Dim colorMinor As Color
        Dim minTick As Double
        Dim maxTick As Double
        Dim gridHeightMM As Double
        Dim gridWidthMM As Double
        Dim chartWidthMM As Single
        With zgPrint.GraphPane.Chart.Rect
            chartWidthMM = System.Drawing.Printing.PrinterUnitConvert.Convert(CDbl(.Width), PrinterUnit.ThousandthsOfAnInch, PrinterUnit.TenthsOfAMillimeter)
        End With
        scaleMajorMinor = chartWidthMM / millimeterPerSecond
        minorGridSpaceMM = (mPointListECG.Count / 28)
        majorGridSpaceMM = minorGridSpaceMM / mScale
        minTick = minorGridSpaceMM / millimeterPerSecond
        maxTick = minTick * 5
        ' A dash length of 5 converts to 20; with DashOff at 0, the lines are solid.
        minGridDashOn = System.Drawing.Printing.PrinterUnitConvert.Convert(5, PrinterUnit.TenthsOfAMillimeter, PrinterUnit.ThousandthsOfAnInch)
        colorMajor = Color.Black
        colorMinor = Color.Gray
        With zgPrint.GraphPane.XAxis
            .MinorGrid.Color = colorMinor
            .MinorGrid.DashOn = minGridDashOn
            .MinorGrid.DashOff = 0
            .MinorGrid.IsVisible = True
            .MinorGrid.PenWidth = 0.5
            .MajorGrid.Color = colorMajor
            .MajorGrid.DashOn = minGridDashOn
            .MajorGrid.DashOff = 0
            .MajorGrid.IsZeroLine = False
            .MajorGrid.IsVisible = True
            .MajorGrid.PenWidth = 0.5
            .Scale.Min = 0
            ' This X maximum (1000 × Int(6.8) = 6000 in the example) is replaced below once the
            ' chart width is taken in whole units.
            .Scale.Max = minorGridSpaceMM * Int(scaleMajorMinor)
            .Scale.MajorStep = maxTick
            .Scale.MinorStep = minTick
        End With
        With zgPrint.GraphPane.YAxis
            .MinorGrid.Color = colorMinor
            .MinorGrid.DashOn = minGridDashOn
            .MinorGrid.DashOff = 0
            .MinorGrid.IsVisible = True
            .MinorGrid.PenWidth = 0.5
            .MajorGrid.Color = colorMajor
            .MajorGrid.DashOn = minGridDashOn
            .MajorGrid.DashOff = 0
            .MajorGrid.IsZeroLine = False
            .MajorGrid.IsVisible = True
            .MajorGrid.PenWidth = 0.5
            .Scale.MajorStep = maxTick * 2
            .Scale.MinorStep = minTick * 2
        End With
        zgPrint.AxisChange()
        zgPrint.Refresh()
        Dim yScaleMax As Double
        Dim xScaleMax As Double

        With zgPrint.GraphPane
            With .Chart.Rect
                gridHeightMM = System.Drawing.Printing.PrinterUnitConvert.Convert(CDbl(.Height), PrinterUnit.ThousandthsOfAnInch, PrinterUnit.TenthsOfAMillimeter)
                gridHeightMM = Math.Round(gridHeightMM, 0)
            End With
            yScaleMax = gridHeightMM * majorGridSpaceMM
            .YAxis.Scale.Min = .YAxis.Scale.Max - yScaleMax * 2
            With .Chart.Rect
                gridWidthMM = System.Drawing.Printing.PrinterUnitConvert.Convert(CDbl(.Width), PrinterUnit.ThousandthsOfAnInch, PrinterUnit.TenthsOfAMillimeter)
                gridWidthMM = Int(gridWidthMM)
                gridWidthMM = Math.Round(gridWidthMM, 0)
            End With
            xScaleMax = gridWidthMM * majorGridSpaceMM
            .XAxis.Scale.Max = xScaleMax
            .XAxis.Scale.Min = 0
        End With
        zgPrint.AxisChange()
        zgPrint.Refresh()
    End Sub
    ''' <summary>
    ''' Stacks strips the same way as ECG_CurveSplit, but without second labels and without
    ''' re-snapping the range. With the 6800 range from zgPrint_GridScale and 1000-point chunks,
    ''' each strip holds 6 chunks. The second labels cloned from the screen are removed first.
    ''' </summary>
    Private Sub zgPrint_CurveSplit()
        If mPointListECG Is Nothing Then Exit Sub
        SecondLabels_Remove(zgPrint)
        Dim pointsSplit() As ZedGraph.PointPairList
        Dim myCurve As ZedGraph.LineItem
        Dim myCurveBase As ZedGraph.LineItem
        Dim ecgSec As Integer
        Dim ecgSecStepsUsed As Integer
        Dim ecgPrevSegmentPosHigh As Double
        Dim ptPosLow As Double
        Dim ptPosHigh As Double
        myCurveBase = zgPrint.GraphPane.CurveList(cTxtCalibrationJag)
        zgPrint.GraphPane.CurveList.Clear()
        zgPrint.GraphPane.CurveList.Add(myCurveBase)
        zgPrint.GraphPane.XAxis.Scale.Min = 0
        Dim xRange As Long = CLng(zgPrint.GraphPane.XAxis.Scale.Max - zgPrint.GraphPane.XAxis.Scale.Min)
        ecgSecStepsUsed = xRange \ CLng(mPointListECG.Count / 28)
        If ecgSecStepsUsed <= 0 Then
            ecgSecStepsUsed = 1
        End If
        modZEDGraph.ECGSplit(mPointListECG, ecgSecStepsUsed, pointsSplit)
        For ecgSec = 0 To pointsSplit.GetUpperBound(0)
            If Not pointsSplit(ecgSec) Is Nothing Then
                modZEDGraph.PointPairList_Increment(pointsSplit(ecgSec), (0 - ecgSec) * 150)
                modZEDGraph.PointPairList_MinMax(pointsSplit(ecgSec), ptPosLow, ptPosHigh)
                If ecgSec > 0 And ptPosHigh >= ecgPrevSegmentPosHigh Then
                    modZEDGraph.PointPairList_Increment(pointsSplit(ecgSec), CInt(ecgPrevSegmentPosHigh - ptPosHigh - 20))
                    modZEDGraph.PointPairList_MinMax(pointsSplit(ecgSec), ptPosLow, ptPosHigh)
                End If
                ecgPrevSegmentPosHigh = ptPosLow
                myCurve = zgPrint.GraphPane.AddCurve("", pointsSplit(ecgSec), Color.Blue)
                With myCurve
                    .Line.Width = 1
                    .Symbol.IsVisible = False
                End With
            End If
        Next ecgSec
        zgPrint.AxisChange()
        zgPrint.Invalidate()
        zgPrint.Update()
    End Sub
    ''' <summary>
    ''' Raised by the print document once per page. mPrintPageCurrent advances first, so page n uses
    ''' mPrintPages(n), and the upper bound of mPrintPages is the page total. After the last page
    ''' the counter returns to 0, so a further run of the same document starts at page 1 again.
    ''' </summary>
    Private Sub zgPrint_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        mPrintPageCurrent = mPrintPageCurrent + 1
        Dim idxFrom As Integer = mPrintPages(mPrintPageCurrent).idxFrom
        Dim idxTo As Integer = mPrintPages(mPrintPageCurrent).idxTo
        ECG_CurvesShow(idxFrom, idxTo)
        ' The page's first curve is moved to the top before drawing.
        ECG_MoveTopLeft_ByIndex(idxFrom)
        Dim txtLabelPage As ZedGraph.TextObj
        txtLabelPage = zgPrint.GraphPane.GraphObjList(cTxtPrintPage)
        If Not txtLabelPage Is Nothing Then
            txtLabelPage.Text = modSettings.ResourceStringGet("PrintPageNum").Trim & " " & mPrintPageCurrent & "/" & mPrintPages.GetUpperBound(0)
        End If
        If mPrintPageCurrent < mPrintPages.GetUpperBound(0) Then
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
            mPrintPageCurrent = 0
        End If
        ' Draws the pane straight onto the page graphics once visibility, the Y range and the page
        ' label are set.
        zgPrint.GraphPane.Draw(ev.Graphics)
    End Sub
    ''' <summary>
    ''' Every curve turns black at width 1.5, then the jag, found by its label, is set back to blue
    ''' at width 2.
    ''' </summary>
    Private Sub zgPrint_CurveFormat()
        Dim myCurvePrint As ZedGraph.LineItem
        For Each myCurvePrint In zgPrint.GraphPane.CurveList
            myCurvePrint.Color = Color.Black
            myCurvePrint.Line.Width = 1.5
        Next
        myCurvePrint = zgPrint.GraphPane.CurveList(cTxtCalibrationJag)
        If myCurvePrint IsNot Nothing Then
            myCurvePrint.Color = Color.Blue
            myCurvePrint.Line.Width = 2
        End If
    End Sub
    ''' <summary>
    ''' Walks down the stacked curves, recording one page per pass. Each page ends with the last
    ''' curve lying fully above the current axis bottom; the axis is then scrolled so the next curve
    ''' is at the top, and the next page starts there. The walk stops once a page ends with the last
    ''' curve, e.g. ten curves with room for four per page give pages 0–3, 4–7 and 8–9. The Y axis
    ''' is left scrolled to the last page, and zgPrint_PrintPage scrolls again for each page.
    ''' </summary>
    Private Sub zgPrint_PageCountCalc()
        ReDim mPrintPages(0)
        Dim pageCount As Integer
        Dim idxFrom As Integer
        Dim idxTo As Integer
        Do Until idxTo = (zgPrint.GraphPane.CurveList.Count - 1)
            idxTo = ECG_CurveLastVisible()
            pageCount = pageCount + 1
            ReDim Preserve mPrintPages(pageCount)
            mPrintPages(pageCount).idxFrom = idxFrom
            mPrintPages(pageCount).idxTo = idxTo
            ECG_MoveTopLeft_ByIndex(idxTo + 1)
            idxFrom = idxTo + 1
        Loop
    End Sub

    Private Sub zgView_Load(sender As Object, e As EventArgs) Handles zgView.Load

    End Sub
End Class
