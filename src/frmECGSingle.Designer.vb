<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmECGSingle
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmECGSingle))
        Me.zgView = New ZedGraph.ZedGraphControl()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonReturn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripComboBoxScale = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonZoomReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonSaveImage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonPrint = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReturnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemScale14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemScale12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemScale1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemScale2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemScale4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ZoomInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'zgView
        '
        Me.zgView.IsEnableHPan = False
        Me.zgView.IsEnableHZoom = False
        Me.zgView.IsEnableVPan = False
        Me.zgView.IsEnableVZoom = False
        Me.zgView.IsEnableWheelZoom = False
        Me.zgView.IsShowHScrollBar = True
        Me.zgView.IsShowVScrollBar = True
        resources.ApplyResources(Me.zgView, "zgView")
        Me.zgView.Name = "zgView"
        Me.zgView.ScrollGrace = 0R
        Me.zgView.ScrollMaxX = 0R
        Me.zgView.ScrollMaxY = 0R
        Me.zgView.ScrollMaxY2 = 0R
        Me.zgView.ScrollMinX = 0R
        Me.zgView.ScrollMinY = 0R
        Me.zgView.ScrollMinY2 = 0R
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonReturn, Me.ToolStripSeparator1, Me.ToolStripComboBoxScale, Me.ToolStripSeparator3, Me.ToolStripButtonZoomIn, Me.ToolStripButtonZoomOut, Me.ToolStripButtonZoomReset, Me.ToolStripSeparator2, Me.ToolStripButtonSaveImage, Me.ToolStripButtonPrint})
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
        'ToolStripComboBoxScale
        '
        Me.ToolStripComboBoxScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ToolStripComboBoxScale, "ToolStripComboBoxScale")
        Me.ToolStripComboBoxScale.Items.AddRange(New Object() {resources.GetString("ToolStripComboBoxScale.Items"), resources.GetString("ToolStripComboBoxScale.Items1"), resources.GetString("ToolStripComboBoxScale.Items2"), resources.GetString("ToolStripComboBoxScale.Items3"), resources.GetString("ToolStripComboBoxScale.Items4")})
        Me.ToolStripComboBoxScale.Name = "ToolStripComboBoxScale"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ToolStripButtonZoomIn
        '
        Me.ToolStripButtonZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButtonZoomIn, "ToolStripButtonZoomIn")
        Me.ToolStripButtonZoomIn.Name = "ToolStripButtonZoomIn"
        '
        'ToolStripButtonZoomOut
        '
        Me.ToolStripButtonZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButtonZoomOut, "ToolStripButtonZoomOut")
        Me.ToolStripButtonZoomOut.Name = "ToolStripButtonZoomOut"
        '
        'ToolStripButtonZoomReset
        '
        Me.ToolStripButtonZoomReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButtonZoomReset, "ToolStripButtonZoomReset")
        Me.ToolStripButtonZoomReset.Name = "ToolStripButtonZoomReset"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripButtonSaveImage
        '
        Me.ToolStripButtonSaveImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButtonSaveImage, "ToolStripButtonSaveImage")
        Me.ToolStripButtonSaveImage.Name = "ToolStripButtonSaveImage"
        '
        'ToolStripButtonPrint
        '
        Me.ToolStripButtonPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButtonPrint, "ToolStripButtonPrint")
        Me.ToolStripButtonPrint.Name = "ToolStripButtonPrint"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ViewToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveImageToolStripMenuItem, Me.ToolStripMenuItem3, Me.PrintPreviewToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ToolStripMenuItem1, Me.ReturnToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'SaveImageToolStripMenuItem
        '
        resources.ApplyResources(Me.SaveImageToolStripMenuItem, "SaveImageToolStripMenuItem")
        Me.SaveImageToolStripMenuItem.Name = "SaveImageToolStripMenuItem"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'PrintPreviewToolStripMenuItem
        '
        resources.ApplyResources(Me.PrintPreviewToolStripMenuItem, "PrintPreviewToolStripMenuItem")
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        '
        'PrintToolStripMenuItem
        '
        resources.ApplyResources(Me.PrintToolStripMenuItem, "PrintToolStripMenuItem")
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ReturnToolStripMenuItem
        '
        resources.ApplyResources(Me.ReturnToolStripMenuItem, "ReturnToolStripMenuItem")
        Me.ReturnToolStripMenuItem.Name = "ReturnToolStripMenuItem"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScaleToolStripMenuItem, Me.ToolStripMenuItem2, Me.ZoomInToolStripMenuItem, Me.ZoomOutToolStripMenuItem, Me.ZoomResetToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        resources.ApplyResources(Me.ViewToolStripMenuItem, "ViewToolStripMenuItem")
        '
        'ScaleToolStripMenuItem
        '
        Me.ScaleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemScale14, Me.ToolStripMenuItemScale12, Me.ToolStripMenuItemScale1, Me.ToolStripMenuItemScale2, Me.ToolStripMenuItemScale4})
        Me.ScaleToolStripMenuItem.Name = "ScaleToolStripMenuItem"
        resources.ApplyResources(Me.ScaleToolStripMenuItem, "ScaleToolStripMenuItem")
        '
        'ToolStripMenuItemScale14
        '
        Me.ToolStripMenuItemScale14.Name = "ToolStripMenuItemScale14"
        resources.ApplyResources(Me.ToolStripMenuItemScale14, "ToolStripMenuItemScale14")
        '
        'ToolStripMenuItemScale12
        '
        Me.ToolStripMenuItemScale12.Name = "ToolStripMenuItemScale12"
        resources.ApplyResources(Me.ToolStripMenuItemScale12, "ToolStripMenuItemScale12")
        '
        'ToolStripMenuItemScale1
        '
        Me.ToolStripMenuItemScale1.Name = "ToolStripMenuItemScale1"
        resources.ApplyResources(Me.ToolStripMenuItemScale1, "ToolStripMenuItemScale1")
        '
        'ToolStripMenuItemScale2
        '
        Me.ToolStripMenuItemScale2.Name = "ToolStripMenuItemScale2"
        resources.ApplyResources(Me.ToolStripMenuItemScale2, "ToolStripMenuItemScale2")
        '
        'ToolStripMenuItemScale4
        '
        Me.ToolStripMenuItemScale4.Name = "ToolStripMenuItemScale4"
        resources.ApplyResources(Me.ToolStripMenuItemScale4, "ToolStripMenuItemScale4")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'ZoomInToolStripMenuItem
        '
        resources.ApplyResources(Me.ZoomInToolStripMenuItem, "ZoomInToolStripMenuItem")
        Me.ZoomInToolStripMenuItem.Name = "ZoomInToolStripMenuItem"
        '
        'ZoomOutToolStripMenuItem
        '
        resources.ApplyResources(Me.ZoomOutToolStripMenuItem, "ZoomOutToolStripMenuItem")
        Me.ZoomOutToolStripMenuItem.Name = "ZoomOutToolStripMenuItem"
        '
        'ZoomResetToolStripMenuItem
        '
        resources.ApplyResources(Me.ZoomResetToolStripMenuItem, "ZoomResetToolStripMenuItem")
        Me.ZoomResetToolStripMenuItem.Name = "ZoomResetToolStripMenuItem"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmECGSingle
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.zgView)
        Me.Name = "frmECGSingle"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents zgView As ZedGraph.ZedGraphControl
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonReturn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReturnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemScale14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemScale12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemScale1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemScale2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemScale4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripComboBoxScale As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonZoomIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonZoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ZoomInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonZoomReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ZoomResetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonSaveImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintDialog1 As PrintDialog
End Class
