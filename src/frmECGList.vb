''' <summary>
''' Shows every stored ECG of one patient as a single column of ZedGraph panes inside a scrolling
''' panel, with the patient's name and birthday above them. ECG_ShowAll reads the patient and the
''' ECG records through modDatabase and builds one pane per record with ZedGraph_GraphAdd. It adds
''' up the pane heights, and ZedGraph_ResizeToForm sizes the graph control and the vertical
''' scrollbar from that total. Scrolling with the bar or the mouse wheel moves the graph control
''' upward inside its panel. A mouse-up on a pane highlights it and stores its tag in
''' mPaneActiveTag, which delete, single view and double-click read to get the ECG ID. The Graphics
''' in mZedGraph_PaneGraphics must exist before a pane is built, so ZedGraph_Init runs before the
''' first pane is added.
''' </summary>
Public Class frmECGList
    ''' <summary>
    ''' Every pane is resized to this height in ZedGraph_GraphAdd, so each ECG adds 200 to
    ''' mZedGraph_PaneGraphHeight.
    ''' </summary>
    Private Const cZedGraph_GraphHeight As Long = 200
    ''' <summary>
    ''' ZedGraph_Init sets this flag, and ECG_ShowAll clears it when ResetToDefault asks for a
    ''' rebuild from an empty pane list.
    ''' </summary>
    Private mZedGraph_Initialized As Boolean
    ''' <summary>
    ''' Holds the form Graphics that pane ReSize and MasterPane.SetLayout measure against; the old
    ''' one is disposed before each replacement.
    ''' </summary>
    Private mZedGraph_PaneGraphics As Drawing.Graphics
    ''' <summary>
    ''' Sum of the heights of all added panes; it sets the graph control height and the scrollbar
    ''' SmallChange.
    ''' </summary>
    Private mZedGraph_PaneGraphHeight As Long
    ''' <summary>
    ''' Holds the tag ("ECG_&lt;id&gt;") of the highlighted pane, or an empty string when no pane is
    ''' selected.
    ''' </summary>
    Private mPaneActiveTag As String = ""
    ''' <summary>
    ''' Kept so that a delete can reload the same patient and single view can open the right record.
    ''' </summary>
    Private mPatientID As Integer

    Public Sub New()
        ' The language is set before InitializeComponent runs, so the controls the designer code
        ' creates use it from the start.
        modSettings.LanguageSet()
        InitializeComponent()
        'now set "ToolTipTexts"
        ToolStripButtonReturn.ToolTipText = ToolStripButtonReturn.Text
        ToolStripButtonSingleView.ToolTipText = ToolStripButtonSingleView.Text
        ToolStripButtonPrint.ToolTipText = ToolStripButtonPrint.Text
        ToolStripMenuItemPrintPreview.ToolTipText = ToolStripMenuItemPrintPreview.Text
        ToolStripMenuItemPrint.ToolTipText = ToolStripMenuItemPrint.Text
        ToolStripMenuItemReturn.ToolTipText = ToolStripMenuItemReturn.Text
        ShowECGToolStripMenuItem.ToolTipText = ShowECGToolStripMenuItem.Text
    End Sub

    Private Sub ECGView_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'ZedGraph initialisieren
        ZedGraph_Init()
    End Sub

    Private Sub ECGList_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        'scroll ecg view
        Dim lDelta As Short
        Dim evEvent As System.Windows.Forms.ScrollEventArgs

        ' The wheel delta is negated so that rolling down (negative delta) raises the scroll value
        ' and shows lower panes.
        lDelta = e.Delta * -1

        ' The delta is clamped so the value stays between Minimum and Maximum. Example: Value 0
        ' with wheel delta -120 gives lDelta 120, and Value becomes 60.
        If VScrollBar1.Value + lDelta < VScrollBar1.Minimum Then
            lDelta = VScrollBar1.Minimum - VScrollBar1.Value
        ElseIf VScrollBar1.Value + lDelta > VScrollBar1.Maximum Then
            lDelta = VScrollBar1.Maximum - VScrollBar1.Value
        End If

        ' Only half of the clamped delta is applied, so the result also stays in range.
        VScrollBar1.Value = VScrollBar1.Value + (lDelta / 2)

        evEvent = New System.Windows.Forms.ScrollEventArgs(System.Windows.Forms.ScrollEventType.EndScroll, VScrollBar1.Value)
        ' Setting Value does not raise Scroll, so the handler is called directly to move the graph
        ' control.
        VScrollBar1_Scroll(VScrollBar1, evEvent)
    End Sub

    Private Sub ECGView_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        PatientInfo_ResizeToForm()
        ZedGraph_ResizeToForm()
    End Sub

    ''' <summary>
    ''' Returns the number of ECGs shown. It returns 0 when the patient is not found or has no ECGs,
    ''' and ResumeLayout runs on every exit path.
    ''' </summary>
    Public Function ECG_ShowAll(iPatientID As Integer, ResetToDefault As Boolean) As Integer
        Dim i As Integer
        Dim lECGCount As Integer
        Dim udt_PatientECG() As modDatabase.t_PatientECG
        Dim myPane As ZedGraph.GraphPane
        Dim udt_Patient As modDatabase.t_Patient

        Me.ZedGraphControl1.SuspendLayout()

        If ResetToDefault Then
            ' A reset clears the flag, so ZedGraph_Init below empties the pane list and zeroes the
            ' summed height. Without a reset, new panes are appended to the existing ones.
            mZedGraph_Initialized = False
            If Not mZedGraph_PaneGraphics Is Nothing Then mZedGraph_PaneGraphics.Dispose()
            mZedGraph_PaneGraphics = Nothing
            mZedGraph_PaneGraphHeight = 0
        End If

        If Not mZedGraph_Initialized Then Call ZedGraph_Init()

        mPatientID = iPatientID

        'write some parameters:
        If Not modDatabase.Patient_GetFromDB(iPatientID, udt_Patient) Then
            'error
            Me.ZedGraphControl1.ResumeLayout()
            Exit Function
        End If
        Me.lblPatientCaption.Text = udt_Patient.Surname & ", " & udt_Patient.Forename & " (" & udt_Patient.Birthday & ")"

        'get all ECGs of patient
        lECGCount = modDatabase.PatientECG_GetAllFromDB(iPatientID, udt_PatientECG)
        If lECGCount <= 0 Then
            'error
            Me.ZedGraphControl1.ResumeLayout()
            MessageBox.Show(modSettings.ResourceStringGet("msgNoEcgDataToShow"), modCommon.cMsgCaption)
            Exit Function
        End If
        Try
            ' The ECG array is read from index 1 to lECGCount.
            For i = 1 To lECGCount
                myPane = Me.ZedGraph_GraphAdd(udt_PatientECG(i).ID, udt_PatientECG(i).Head, udt_PatientECG(i).Data)
                Me.ZedGraphControl1.MasterPane.Add(myPane)
                ' Each pane Rect is 200 high after ReSize, so three ECGs give a total of 600.
                mZedGraph_PaneGraphHeight = mZedGraph_PaneGraphHeight + myPane.Rect.Height
            Next
            'for OldLayout
            If Not Me.mZedGraph_PaneGraphics Is Nothing Then Me.mZedGraph_PaneGraphics.Dispose()
            ' A new Graphics is taken here because ZedGraph_Init may have run long before, and
            ' SetLayout stacks all panes in one column.
            Me.mZedGraph_PaneGraphics = Me.CreateGraphics
            Me.ZedGraphControl1.MasterPane.SetLayout(Me.mZedGraph_PaneGraphics, ZedGraph.PaneLayout.SingleColumn)
            ' Recomputes the control height and scrollbar range from the new total height.
            Me.ZedGraph_ResizeToForm()
        Catch ex As Exception
            ' A failure while building, such as a header with too few fields, is only shown to the
            ' user; the count is still returned.
            MessageBox.Show(ex.Message, modCommon.cMsgCaption)
        End Try
        Me.ZedGraphControl1.ResumeLayout()
        Return lECGCount
    End Function

    Private Sub Me_Close()
        Me.Close()
    End Sub

    Private Sub ToolStripButtonReturn_Click(sender As Object, e As System.EventArgs) Handles ToolStripButtonReturn.Click
        Call Me_Close()
    End Sub

    Private Sub ToolStripMenuItemReturn_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemReturn.Click
        Call Me_Close()
    End Sub

    Private Sub PatientInfo_ResizeToForm()
        ' Stretches the patient panel from its left edge to the right edge of the form.
        Me.PanelPatientInfo.Width = Me.Width - Me.PanelPatientInfo.Left
    End Sub

    ''' <summary>
    ''' Builds one pane that is not yet attached; the caller adds it to the MasterPane. The Tag
    ''' "ECG_&lt;id&gt;" is what selection, delete and single view later parse.
    ''' </summary>
    Private Function ZedGraph_GraphAdd(iECGID As Long, sHeader As String, sPointList As String) As ZedGraph.GraphPane
        Dim oPane As New ZedGraph.GraphPane
        Dim myList As New ZedGraph.PointPairList
        Dim srgn_PaneSize As New Rectangle
        Dim dMajorY As Double
        Dim dMinorY As Double
        Dim aHeaderSplit() As String
        Dim cMinor As Color
        Dim cMinor2 As Color
        Dim curve As ZedGraph.LineItem
        Dim oTextObj As ZedGraph.TextObj

        cMinor = Color.FromArgb(194, 194, 194)
        cMinor2 = Color.FromArgb(194, 194, 194)
        With oPane
            .Tag = "ECG_" & iECGID.ToString
            .Title.Text = ""
            .Border.IsVisible = False
            'Use global fontscaling only
            .IsFontsScaled = False
            .Legend.IsVisible = False
            ' The wide left margin leaves room for the info label drawn at the pane's top-left
            ' corner.
            .Margin.Left = 120
            .Margin.Top = 10
            .Margin.Bottom = 10
            myList = modZEDGraph.StringToPointPairList(sPointList, 5)

            curve = .AddCurve("", myList, Color.Blue)
            With curve
                .Line.Width = 1
                .Line.IsOptimizedDraw = True
                .Symbol.IsVisible = False
            End With


            'ECG-Info
            aHeaderSplit = sHeader.Split("/")
            oTextObj = New ZedGraph.TextObj("", 0.5, 0.5, ZedGraph.CoordType.PaneFraction, ZedGraph.AlignH.Left, ZedGraph.AlignV.Top)
            With oTextObj
                .Tag = "TextLabel_" & iECGID
                .Text = modZEDGraph.ECGListInfoText(aHeaderSplit(21), CInt(aHeaderSplit(4)), aHeaderSplit(23))
                .Location.CoordinateFrame = ZedGraph.CoordType.PaneFraction
                ' Pane-fraction coordinates place the label at 0.5% of the width and 5% of the
                ' height, measured from the pane's top-left.
                .Location.TopLeft = New PointF(0.005, 0.05)
                .FontSpec.Border.IsVisible = True
                .FontSpec.Size = 12
                .FontSpec.Fill = New ZedGraph.Fill(Color.LightBlue)
                .FontSpec.StringAlignment = Drawing.StringAlignment.Near
            End With

            .GraphObjList.Add(oTextObj)


            'reset height
            srgn_PaneSize.Height = cZedGraph_GraphHeight
            srgn_PaneSize.Width = 100

            'calculate ECG-Size acc. screen-pixels:
            .ReSize(Me.mZedGraph_PaneGraphics, srgn_PaneSize)


            'Zeitachse
            'calculate gridsteps... is fix but better than nixx)
            .YAxis.Scale.MinAuto = True
            .YAxis.Scale.MaxAuto = True
            ' The time axis has a fixed range of 0 to 3500, so every ECG is drawn on the same
            ' scale whatever the length of its data.
            .XAxis.Scale.Min = 0
            .XAxis.Scale.Max = 3500
            ' Gives a Y upper bound of about 1166.7. Both axes share the 125 major and 62.5 minor
            ' steps, so the grid cells have the same size in data units on X and Y: 28 major
            ' columns across 3500.
            .YAxis.Scale.Max = .XAxis.Scale.Max / 3
            dMajorY = 125
            dMinorY = 62.5

            With .XAxis
                .Title.Text = ""
                .Scale.IsVisible = False
                .MinorTic.Size = 0
                .MajorTic.Size = 0
                .MajorGrid.Color = cMinor
                ' DashOff 0 leaves no gap between dashes, so the grid lines are drawn solid.
                .MajorGrid.DashOn = 72
                .MajorGrid.DashOff = 0
                .MajorGrid.IsZeroLine = False
                .MajorGrid.IsVisible = True
                .MinorGrid.Color = cMinor2
                .MinorGrid.DashOn = 72
                .MinorGrid.DashOff = 0
                .MinorGrid.IsVisible = True
                .Scale.MajorStep = dMajorY
                .Scale.MinorStep = dMinorY
            End With

            With .YAxis
                .Title.Text = ""
                .Scale.IsVisible = False
                .MinorTic.Size = 0
                .MajorTic.Size = 0
                .MajorGrid.Color = cMinor
                .MajorGrid.DashOn = 72
                .MajorGrid.DashOff = 0
                .MajorGrid.IsZeroLine = False
                .MajorGrid.IsVisible = True
                .MinorGrid.Color = cMinor2
                .MinorGrid.DashOn = 72
                .MinorGrid.DashOff = 0
                .MinorGrid.IsVisible = True
                .Scale.MajorStep = dMajorY
                .Scale.MinorStep = dMinorY
            End With

            'now force redraw for all changes
            .AxisChange()
        End With

        Return oPane
    End Function

    Private Sub ZedGraph_Init()
        Me.ZedGraphControl1.MasterPane().Border.IsVisible = True
        Me.ZedGraphControl1.MasterPane().InnerPaneGap = 5
        Me.ZedGraphControl1.MasterPane().IsCommonScaleFactor = True
        ' Removes all panes, so any ECGs shown before disappear until they are added again.
        Me.ZedGraphControl1.MasterPane().PaneList.Clear()
        Me.ZedGraphControl1.MasterPane.Margin.All = 5
        Me.mZedGraph_PaneGraphHeight = 0
        If Not Me.mZedGraph_PaneGraphics Is Nothing Then Me.mZedGraph_PaneGraphics.Dispose()
        Me.mZedGraph_PaneGraphics = Me.CreateGraphics
        Me.ZedGraphControl1.MasterPane.SetLayout(Me.mZedGraph_PaneGraphics, ZedGraph.PaneLayout.SingleColumn)
        ' bInit also places the scrollbar, the panel and the graph control below the patient info
        ' panel.
        Call ZedGraph_ResizeToForm(True)
        Me.mZedGraph_Initialized = True
    End Sub

    Private Sub ZedGraph_ResizeToForm(Optional bInit As Boolean = False)

        With Me.VScrollBar1
            If bInit Then
                ' Top is set only on init; on later resizes it stays where it is, and only the
                ' height and left edge follow the form.
                .Top = Me.PanelPatientInfo.Top + Me.PanelPatientInfo.Height
            End If
            .Left = Me.ClientSize.Width - .Width
            .Height = Me.ClientSize.Height - .Top
        End With

        With Me.PanelECGs
            If bInit Then
                .Top = Me.PanelPatientInfo.Top + Me.PanelPatientInfo.Height
                .Left = 0
            End If
            .Height = Me.ClientSize.Height - .Top
            ' The ECG panel fills the width to the left of the scrollbar.
            .Width = Me.VScrollBar1.Left - .Left
        End With

        With Me.ZedGraphControl1
            If bInit Then
                .Top = 0
                .Left = 0
            End If
            ' The control height is the summed pane height divided by 1.5, so 600 gives 400. The
            ' control sits at the panel's origin and is moved up by scrolling.
            .Height = Me.mZedGraph_PaneGraphHeight / 1.5
            .Width = Me.PanelECGs.Size.Width - .Left
        End With


        With Me.VScrollBar1
            .Minimum = 0
            ' Maximum equals the control height, so the scroll value can move the control's top up
            ' by its whole height. For a total of 600, SmallChange is 6.
            .Maximum = Me.ZedGraphControl1.Size.Height
            .SmallChange = Me.mZedGraph_PaneGraphHeight / 100
            .LargeChange = 100
        End With
    End Sub

    Private Sub VScrollBar1_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        ' A negative Top moves the graph control up inside PanelECGs, which brings the lower panes
        ' into view.
        Me.ZedGraphControl1.Top = e.NewValue * -1
    End Sub

    Private Sub ToolStripButtonPrint_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonPrint.Click
        ' Mono's preview keeps its controller on the document, so each print and preview starts on a new one.
        Me.ZedGraphControl1.PrintDocument = Nothing
        Me.ZedGraphControl1.DoPrint()
    End Sub

    Private Sub ToolStripMenuItemPrint_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemPrint.Click
        ' Clears the document, as the toolbar print button does, so that menu printing also starts
        ' on a new one.
        Me.ZedGraphControl1.PrintDocument = Nothing
        Me.ZedGraphControl1.DoPrint()
    End Sub

    Private Sub ToolStripMenuItemPrintPreview_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItemPrintPreview.Click
        ' Preview also starts from a new print document.
        Me.ZedGraphControl1.PrintDocument = Nothing
        Me.ZedGraphControl1.DoPrintPreview()
    End Sub

    Private Sub ZedGraphControl1_ContextMenuBuilder(ByVal sender As ZedGraph.ZedGraphControl, ByVal menuStrip As System.Windows.Forms.ContextMenuStrip, ByVal mousePt As System.Drawing.Point, ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles ZedGraphControl1.ContextMenuBuilder
        Dim DeleteECGItem As New System.Windows.Forms.ToolStripMenuItem()
        With DeleteECGItem
            .Name = "itmName_DeleteECG"
            .Tag = "itmName_DeleteECG"
            .Text = modSettings.ResourceStringGet("ECGDelete")
        End With

        AddHandler DeleteECGItem.Click, AddressOf MenuDeleteECG
        ' The default ZedGraph menu items are removed, so the context menu offers only deleting an
        ' ECG. A new item and handler are created each time the menu is built.
        menuStrip.Items.Clear()
        menuStrip.Items.Add(DeleteECGItem)
    End Sub

    Private Sub MenuDeleteECG(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Menüpunkt Löschen
        Dim iECGID As Integer
        Dim bResult As Boolean
        Dim DeleteConfirm As System.Windows.Forms.DialogResult
        Dim bDoDelete As Boolean

        'get ECG
        iECGID = Val(Me.mPaneActiveTag.Replace("ECG_", ""))
        If iECGID > 0 Then
            ' The default button is No, so pressing Enter does not delete.
            DeleteConfirm = MessageBox.Show(modSettings.ResourceStringGet("msgECGDelete"), modCommon.cMsgCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            bDoDelete = (DeleteConfirm = System.Windows.Forms.DialogResult.Yes)
        End If

        If bDoDelete Then bResult = modDatabase.PatientECG_DeleteFromDB(iECGID)
        If bResult Then
            ' After a successful delete, the list is rebuilt from scratch, so the removed pane
            ' disappears and the heights and scrollbar are recalculated.
            Call ECG_ShowAll(Me.mPatientID, True)
        End If
    End Sub

    Private Function ZedGraphControl1_DoubleClickEvent(ByVal sender As ZedGraph.ZedGraphControl, ByVal e As System.Windows.Forms.MouseEventArgs) As Boolean Handles ZedGraphControl1.DoubleClickEvent
        Dim mousePt As New PointF
        Dim myPane As New ZedGraph.GraphPane

        mousePt.X = e.X
        mousePt.Y = e.Y

        'get active pane
        'set active pane by mouse click-position
        myPane = Me.ZedGraphControl1.MasterPane.FindPane(mousePt)
        If myPane Is Nothing Then
            Exit Function
        End If

        'show single y only
        ZedGraph_PaneShowSingle(myPane)
    End Function

    Private Function ZedGraphControl1_MouseUpEvent(ByVal sender As ZedGraph.ZedGraphControl, ByVal e As System.Windows.Forms.MouseEventArgs) As Boolean Handles ZedGraphControl1.MouseUpEvent
        Dim mousePt As New PointF

        'reset last active pane to normal color
        Dim myPaneLast As ZedGraph.GraphPane
        ' The previously selected pane is looked up by its stored tag and returned to a white fill
        ' before the new selection is made.
        myPaneLast = ZedGraph_FindPaneByTag(Me.mPaneActiveTag)
        If Not myPaneLast Is Nothing Then
            ' If the click misses every pane, the old highlight is removed and mPaneActiveTag is
            ' cleared below, so single view and delete act on no ECG.
            myPaneLast.Fill = New ZedGraph.Fill(Color.FromArgb(255, 255, 255))
        End If

        mousePt.X = e.X
        mousePt.Y = e.Y

        'get active pane
        'set active pane by mouse click-position
        Dim myPane As ZedGraph.GraphPane
        myPane = Me.ZedGraphControl1.MasterPane.FindPane(mousePt)

        If myPane Is Nothing Then
            Me.mPaneActiveTag = ""
            Me.ZedGraphControl1.Invalidate()
            Exit Function
        End If

        'highlight active area
        myPane.Fill = New ZedGraph.Fill(Color.FromArgb(220, 220, 255))
        Me.mPaneActiveTag = myPane.Tag
        ' Invalidate repaints the control so that the fill changes show at once.
        Me.ZedGraphControl1.Invalidate()
    End Function

    ''' <summary>
    ''' Searches the pane list in order and returns the first pane with that tag, or Nothing when
    ''' none matches, for example for an empty tag.
    ''' </summary>
    Private Function ZedGraph_FindPaneByTag(sTag As String) As ZedGraph.GraphPane
        For Each myPane As ZedGraph.GraphPane In Me.ZedGraphControl1.MasterPane.PaneList
            If Not myPane Is Nothing Then
                If myPane.Tag = sTag Then
                    Return myPane
                End If
            End If
        Next
    End Function

    Private Sub ZedGraph_PaneShowSingle(myPane As ZedGraph.GraphPane)
        If myPane Is Nothing Then Exit Sub

        Dim pointList As ZedGraph.PointPairList
        ' The curve points are only checked for Nothing, so a pane without data does not open a
        ' window.
        pointList = myPane.CurveList.Item(0).Points
        If pointList Is Nothing Then Exit Sub

        Dim iECGID As Integer
        ' The ID is the text after the first underscore of the selected tag, so "ECG_42" gives 42.
        iECGID = Val(Me.mPaneActiveTag.Substring(Me.mPaneActiveTag.IndexOf("_") + 1))

        ' Each call opens a new non-modal window, so several single views can be open at once.
        Dim frm_Single As New frmECGSingle
        frm_Single.ZedGraph_ShowGraph(mPatientID, iECGID)
        frm_Single.Show()
    End Sub

    Private Sub ToolStripButtonSingleView_Click(sender As Object, e As System.EventArgs) Handles ToolStripButtonSingleView.Click
        'show active ecg-graph up in new form
        Dim myPane As ZedGraph.GraphPane
        ' With no selection, FindPaneByTag returns Nothing and PaneShowSingle exits without
        ' opening anything.
        myPane = Me.ZedGraph_FindPaneByTag(Me.mPaneActiveTag)
        Call ZedGraph_PaneShowSingle(myPane)
    End Sub

    Private Sub ShowECGToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShowECGToolStripMenuItem.Click
        'show single y
        Dim myPane As ZedGraph.GraphPane
        ' Does the same as the toolbar single-view button, for the menu item.
        myPane = Me.ZedGraph_FindPaneByTag(Me.mPaneActiveTag)
        Call ZedGraph_PaneShowSingle(myPane)
    End Sub
End Class
