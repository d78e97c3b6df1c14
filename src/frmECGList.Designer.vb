<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmECGList
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmECGList))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonReturn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonSingleView = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonPrint = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItemFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemPrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowECGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelPatientInfo = New System.Windows.Forms.Panel()
        Me.picCaption = New System.Windows.Forms.PictureBox()
        Me.lblPatientCaption = New System.Windows.Forms.Label()
        Me.PanelECGs = New System.Windows.Forms.Panel()
        Me.ZedGraphControl1 = New ZedGraph.ZedGraphControl()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.PanelPatientInfo.SuspendLayout()
        CType(Me.picCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelECGs.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonReturn, Me.ToolStripSeparator1, Me.ToolStripButtonSingleView, Me.ToolStripSeparator2, Me.ToolStripButtonPrint})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButtonReturn
        '
        Me.ToolStripButtonReturn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButtonReturn, "ToolStripButtonReturn")
        Me.ToolStripButtonReturn.Name = "ToolStripButtonReturn"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripButtonSingleView
        '
        Me.ToolStripButtonSingleView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButtonSingleView, "ToolStripButtonSingleView")
        Me.ToolStripButtonSingleView.Name = "ToolStripButtonSingleView"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripButtonPrint
        '
        Me.ToolStripButtonPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButtonPrint, "ToolStripButtonPrint")
        Me.ToolStripButtonPrint.Name = "ToolStripButtonPrint"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemFile, Me.ViewToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ToolStripMenuItemFile
        '
        Me.ToolStripMenuItemFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemPrintPreview, Me.ToolStripMenuItemPrint, Me.ToolStripMenuItem1, Me.ToolStripMenuItemReturn})
        Me.ToolStripMenuItemFile.Name = "ToolStripMenuItemFile"
        resources.ApplyResources(Me.ToolStripMenuItemFile, "ToolStripMenuItemFile")
        '
        'ToolStripMenuItemPrintPreview
        '
        resources.ApplyResources(Me.ToolStripMenuItemPrintPreview, "ToolStripMenuItemPrintPreview")
        Me.ToolStripMenuItemPrintPreview.Name = "ToolStripMenuItemPrintPreview"
        '
        'ToolStripMenuItemPrint
        '
        resources.ApplyResources(Me.ToolStripMenuItemPrint, "ToolStripMenuItemPrint")
        Me.ToolStripMenuItemPrint.Name = "ToolStripMenuItemPrint"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ToolStripMenuItemReturn
        '
        resources.ApplyResources(Me.ToolStripMenuItemReturn, "ToolStripMenuItemReturn")
        Me.ToolStripMenuItemReturn.Name = "ToolStripMenuItemReturn"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowECGToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        resources.ApplyResources(Me.ViewToolStripMenuItem, "ViewToolStripMenuItem")
        '
        'ShowECGToolStripMenuItem
        '
        resources.ApplyResources(Me.ShowECGToolStripMenuItem, "ShowECGToolStripMenuItem")
        Me.ShowECGToolStripMenuItem.Name = "ShowECGToolStripMenuItem"
        '
        'PanelPatientInfo
        '
        Me.PanelPatientInfo.BackColor = System.Drawing.Color.White
        Me.PanelPatientInfo.Controls.Add(Me.picCaption)
        Me.PanelPatientInfo.Controls.Add(Me.lblPatientCaption)
        resources.ApplyResources(Me.PanelPatientInfo, "PanelPatientInfo")
        Me.PanelPatientInfo.Name = "PanelPatientInfo"
        '
        'picCaption
        '
        resources.ApplyResources(Me.picCaption, "picCaption")
        Me.picCaption.Name = "picCaption"
        Me.picCaption.TabStop = False
        '
        'lblPatientCaption
        '
        resources.ApplyResources(Me.lblPatientCaption, "lblPatientCaption")
        Me.lblPatientCaption.Name = "lblPatientCaption"
        '
        'PanelECGs
        '
        Me.PanelECGs.BackColor = System.Drawing.Color.White
        Me.PanelECGs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelECGs.Controls.Add(Me.ZedGraphControl1)
        resources.ApplyResources(Me.PanelECGs, "PanelECGs")
        Me.PanelECGs.Name = "PanelECGs"
        '
        'ZedGraphControl1
        '
        Me.ZedGraphControl1.IsEnableHPan = False
        Me.ZedGraphControl1.IsEnableHZoom = False
        Me.ZedGraphControl1.IsEnableVPan = False
        Me.ZedGraphControl1.IsEnableVZoom = False
        Me.ZedGraphControl1.IsEnableWheelZoom = False
        Me.ZedGraphControl1.LinkModifierKeys = System.Windows.Forms.Keys.None
        resources.ApplyResources(Me.ZedGraphControl1, "ZedGraphControl1")
        Me.ZedGraphControl1.Name = "ZedGraphControl1"
        Me.ZedGraphControl1.ScrollGrace = 0R
        Me.ZedGraphControl1.ScrollMaxX = 0R
        Me.ZedGraphControl1.ScrollMaxY = 0R
        Me.ZedGraphControl1.ScrollMaxY2 = 0R
        Me.ZedGraphControl1.ScrollMinX = 0R
        Me.ZedGraphControl1.ScrollMinY = 0R
        Me.ZedGraphControl1.ScrollMinY2 = 0R
        '
        'VScrollBar1
        '
        resources.ApplyResources(Me.VScrollBar1, "VScrollBar1")
        Me.VScrollBar1.Name = "VScrollBar1"
        '
        'frmECGList
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.VScrollBar1)
        Me.Controls.Add(Me.PanelECGs)
        Me.Controls.Add(Me.PanelPatientInfo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmECGList"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.PanelPatientInfo.ResumeLayout(False)
        Me.PanelPatientInfo.PerformLayout()
        CType(Me.picCaption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelECGs.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItemFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonReturn As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelPatientInfo As System.Windows.Forms.Panel
    Friend WithEvents picCaption As System.Windows.Forms.PictureBox
    Friend WithEvents lblPatientCaption As System.Windows.Forms.Label
    Friend WithEvents PanelECGs As System.Windows.Forms.Panel
    Friend WithEvents ZedGraphControl1 As ZedGraph.ZedGraphControl
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSingleView As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItemPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowECGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemPrintPreview As System.Windows.Forms.ToolStripMenuItem
End Class
