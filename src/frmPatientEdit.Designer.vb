<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPatientEdit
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPatientEdit))
        Me.ImageListCaption = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelCaption = New System.Windows.Forms.Panel()
        Me.picCaption = New System.Windows.Forms.PictureBox()
        Me.lblPatientCaption = New System.Windows.Forms.Label()
        Me.lblPatientID = New System.Windows.Forms.Label()
        Me.lblPatientIDValue = New System.Windows.Forms.Label()
        Me.lblPatientForename = New System.Windows.Forms.Label()
        Me.txtPatientForename = New System.Windows.Forms.TextBox()
        Me.lblPatientSurname = New System.Windows.Forms.Label()
        Me.txtPatientSurname = New System.Windows.Forms.TextBox()
        Me.lblPatientBirthday = New System.Windows.Forms.Label()
        Me.dtpPatientBirthday = New System.Windows.Forms.DateTimePicker()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.PanelCaption.SuspendLayout()
        CType(Me.picCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageListCaption (blank placeholders of the caption pictures)
        '
        Me.ImageListCaption.ImageSize = New System.Drawing.Size(48, 48)
        Me.ImageListCaption.Images.Add("admin_add_48.png", New System.Drawing.Bitmap(48, 48))
        Me.ImageListCaption.Images.Add("admin_edit_48.png", New System.Drawing.Bitmap(48, 48))
        Me.ImageListCaption.Images.Add("admin_del_48.png", New System.Drawing.Bitmap(48, 48))
        '
        'PanelCaption
        '
        Me.PanelCaption.BackColor = System.Drawing.Color.White
        Me.PanelCaption.Controls.Add(Me.picCaption)
        Me.PanelCaption.Controls.Add(Me.lblPatientCaption)
        Me.PanelCaption.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelCaption.Name = "PanelCaption"
        Me.PanelCaption.Size = New System.Drawing.Size(384, 60)
        '
        'picCaption
        '
        Me.picCaption.Location = New System.Drawing.Point(6, 6)
        Me.picCaption.Name = "picCaption"
        Me.picCaption.Size = New System.Drawing.Size(48, 48)
        Me.picCaption.TabStop = False
        '
        'lblPatientCaption
        '
        Me.lblPatientCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblPatientCaption.Location = New System.Drawing.Point(66, 18)
        Me.lblPatientCaption.Name = "lblPatientCaption"
        Me.lblPatientCaption.Size = New System.Drawing.Size(300, 24)
        '
        'lblPatientID
        '
        resources.ApplyResources(Me.lblPatientID, "lblPatientID")
        Me.lblPatientID.Location = New System.Drawing.Point(12, 75)
        Me.lblPatientID.Name = "lblPatientID"
        Me.lblPatientID.Size = New System.Drawing.Size(110, 20)
        '
        'lblPatientIDValue
        '
        Me.lblPatientIDValue.Location = New System.Drawing.Point(130, 75)
        Me.lblPatientIDValue.Name = "lblPatientIDValue"
        Me.lblPatientIDValue.Size = New System.Drawing.Size(240, 20)
        '
        'lblPatientForename
        '
        resources.ApplyResources(Me.lblPatientForename, "lblPatientForename")
        Me.lblPatientForename.Location = New System.Drawing.Point(12, 105)
        Me.lblPatientForename.Name = "lblPatientForename"
        Me.lblPatientForename.Size = New System.Drawing.Size(110, 20)
        '
        'txtPatientForename
        '
        Me.txtPatientForename.Location = New System.Drawing.Point(130, 102)
        Me.txtPatientForename.Name = "txtPatientForename"
        Me.txtPatientForename.Size = New System.Drawing.Size(240, 20)
        Me.txtPatientForename.TabIndex = 0
        '
        'lblPatientSurname
        '
        resources.ApplyResources(Me.lblPatientSurname, "lblPatientSurname")
        Me.lblPatientSurname.Location = New System.Drawing.Point(12, 135)
        Me.lblPatientSurname.Name = "lblPatientSurname"
        Me.lblPatientSurname.Size = New System.Drawing.Size(110, 20)
        '
        'txtPatientSurname
        '
        Me.txtPatientSurname.Location = New System.Drawing.Point(130, 132)
        Me.txtPatientSurname.Name = "txtPatientSurname"
        Me.txtPatientSurname.Size = New System.Drawing.Size(240, 20)
        Me.txtPatientSurname.TabIndex = 1
        '
        'lblPatientBirthday
        '
        resources.ApplyResources(Me.lblPatientBirthday, "lblPatientBirthday")
        Me.lblPatientBirthday.Location = New System.Drawing.Point(12, 165)
        Me.lblPatientBirthday.Name = "lblPatientBirthday"
        Me.lblPatientBirthday.Size = New System.Drawing.Size(110, 20)
        '
        'dtpPatientBirthday
        '
        Me.dtpPatientBirthday.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpPatientBirthday.Location = New System.Drawing.Point(130, 162)
        Me.dtpPatientBirthday.Name = "dtpPatientBirthday"
        Me.dtpPatientBirthday.Size = New System.Drawing.Size(120, 20)
        Me.dtpPatientBirthday.TabIndex = 2
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(270, 200)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 28)
        Me.btnSave.TabIndex = 3
        '
        'frmPatientEdit
        '
        resources.ApplyResources(Me, "$this")
        Me.AcceptButton = Me.btnSave
        Me.ClientSize = New System.Drawing.Size(384, 242)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.dtpPatientBirthday)
        Me.Controls.Add(Me.lblPatientBirthday)
        Me.Controls.Add(Me.txtPatientSurname)
        Me.Controls.Add(Me.lblPatientSurname)
        Me.Controls.Add(Me.txtPatientForename)
        Me.Controls.Add(Me.lblPatientForename)
        Me.Controls.Add(Me.lblPatientIDValue)
        Me.Controls.Add(Me.lblPatientID)
        Me.Controls.Add(Me.PanelCaption)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPatientEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.PanelCaption.ResumeLayout(False)
        CType(Me.picCaption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageListCaption As System.Windows.Forms.ImageList
    Friend WithEvents PanelCaption As System.Windows.Forms.Panel
    Friend WithEvents picCaption As System.Windows.Forms.PictureBox
    Friend WithEvents lblPatientCaption As System.Windows.Forms.Label
    Friend WithEvents lblPatientID As System.Windows.Forms.Label
    Friend WithEvents lblPatientIDValue As System.Windows.Forms.Label
    Friend WithEvents lblPatientForename As System.Windows.Forms.Label
    Friend WithEvents txtPatientForename As System.Windows.Forms.TextBox
    Friend WithEvents lblPatientSurname As System.Windows.Forms.Label
    Friend WithEvents txtPatientSurname As System.Windows.Forms.TextBox
    Friend WithEvents lblPatientBirthday As System.Windows.Forms.Label
    Friend WithEvents dtpPatientBirthday As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
