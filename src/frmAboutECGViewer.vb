Option Strict On
Option Explicit On

Public Class frmAboutECGViewer
    '--------------------------------------------------------------------------------
    ' Info-Fenster: Name, Version und Beschreibung, wie die Assembly sie angibt
    '-----------------------------------------------------------------------------

    Public Sub New()
        ' The thread culture is set before InitializeComponent, so the form's localized texts load
        ' in the chosen language.
        modSettings.LanguageSet()
        InitializeComponent()
    End Sub

    Private Sub frmAboutECGViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblProductName.Text = My.Application.Info.ProductName
        ' The designer text of lblVersion serves as a format string; its {0} becomes the assembly
        ' version.
        Me.lblVersion.Text = String.Format(Me.lblVersion.Text, My.Application.Info.Version.ToString)
        Me.txtDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
