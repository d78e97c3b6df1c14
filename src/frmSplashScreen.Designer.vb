<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplashScreen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplashScreen))
        Me.lblECGViewer = New System.Windows.Forms.Label
        Me.lblTestversion = New System.Windows.Forms.Label
        Me.picSplashDE = New System.Windows.Forms.PictureBox
        Me.picSplashEN = New System.Windows.Forms.PictureBox
        CType(Me.picSplashDE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSplashEN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblECGViewer
        '
        Me.lblECGViewer.AutoSize = True
        Me.lblECGViewer.BackColor = System.Drawing.Color.White
        Me.lblECGViewer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblECGViewer.Location = New System.Drawing.Point(8, 8)
        Me.lblECGViewer.Name = "lblECGViewer"
        Me.lblECGViewer.Size = New System.Drawing.Size(118, 15)
        Me.lblECGViewer.TabIndex = 0
        Me.lblECGViewer.Text = "ECGViewer v2.x.x"
        '
        'lblTestversion
        '
        Me.lblTestversion.AutoSize = True
        Me.lblTestversion.BackColor = System.Drawing.Color.White
        Me.lblTestversion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestversion.Location = New System.Drawing.Point(8, 24)
        Me.lblTestversion.Name = "lblTestversion"
        Me.lblTestversion.Size = New System.Drawing.Size(73, 13)
        Me.lblTestversion.TabIndex = 1
        Me.lblTestversion.Text = "Testversion"
        '
        'picSplashDE
        '
        Me.picSplashDE.Image = CType(resources.GetObject("picSplashDE.Image"), System.Drawing.Image)
        Me.picSplashDE.Location = New System.Drawing.Point(12, 8)
        Me.picSplashDE.Name = "picSplashDE"
        Me.picSplashDE.Size = New System.Drawing.Size(590, 178)
        Me.picSplashDE.TabIndex = 2
        Me.picSplashDE.TabStop = False
        '
        'picSplashEN
        '
        Me.picSplashEN.Image = CType(resources.GetObject("picSplashEN.Image"), System.Drawing.Image)
        Me.picSplashEN.Location = New System.Drawing.Point(12, 192)
        Me.picSplashEN.Name = "picSplashEN"
        Me.picSplashEN.Size = New System.Drawing.Size(590, 181)
        Me.picSplashEN.TabIndex = 3
        Me.picSplashEN.TabStop = False
        '
        'frmSplashScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(640, 481)
        Me.Controls.Add(Me.lblTestversion)
        Me.Controls.Add(Me.lblECGViewer)
        Me.Controls.Add(Me.picSplashDE)
        Me.Controls.Add(Me.picSplashEN)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSplashScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SplashScreen"
        CType(Me.picSplashDE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSplashEN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblECGViewer As System.Windows.Forms.Label
    Friend WithEvents lblTestversion As System.Windows.Forms.Label
    Friend WithEvents picSplashDE As System.Windows.Forms.PictureBox
    Friend WithEvents picSplashEN As System.Windows.Forms.PictureBox
End Class
