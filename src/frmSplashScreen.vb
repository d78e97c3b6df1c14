Option Strict On
Option Explicit On

Public Class frmSplashScreen
    '--------------------------------------------------------------------------------
    ' Displays a Splash Screen
    '-----------------------------------------------------------------------------

    '----------------------
    ' Event handlers
    '----------------------

    '----------------------------------------------------------------------
    ' Kurzbeschreibung: nach Schließen des Splash-Screens wird der Fokus
    '                   auf das Hauptfenster bzw. das 1. Child-Fenster 
    '                   gesetzt
    ' Parameter hier:   kein
    ' Rückgabewerte:    kein
    '----------------------------------------------------------------------
    Private Sub frmSplashScreen_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' The splash form is disposed only after it closes, so this hands focus back to the
        ' patient list instead of leaving another window on top.
        frmPatientList.Activate()
        frmPatientList.BringToFront()
    End Sub


    '---------------------------------------------------------------------
    ' Kurzbeschreibung: Splash-Screen in der eingestellten Sprache anzeigen
    '                   und auf dem Bildschirm zentrieren
    ' Parameter hier:   kein
    ' Rückgabewerte:    kein
    '----------------------------------------------------------------------
    Private Sub SplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pictureHeight As System.Int32
        Dim pictureWidth As System.Int32

        ' White replaces the designer's Control colour so any margin around the picture matches
        ' the labels.
        Me.BackColor = Color.White
        Me.lblECGViewer.Text = "ECGViewer v" & Application.ProductVersion
        ' The test-version label is hidden on every start.
        Me.lblTestversion.Visible = False

        ' the german picture fills the whole splash screen
        With Me.picSplashDE
            .Top = 0
            .Left = 0
            ' Docking fills the client area, so the picture's own location has no effect.
            .Dock = DockStyle.Fill
        End With

        ' the english picture fills the whole splash screen
        With Me.picSplashEN
            .Top = 0
            .Left = 0
            .Dock = DockStyle.Fill
        End With

        ' language 
        If My.Settings.Language = "german" Then
            ' display the german splash screen
            Me.picSplashDE.Visible = True
            Me.picSplashEN.Visible = False
            ' The form is sized from the image's pixel size, not the designer's picture box size,
            ' so the image must be loaded.
            pictureHeight = Me.picSplashDE.Image.Size.Height
            pictureWidth = Me.picSplashDE.Image.Size.Width
        Else
            ' display the english splash screen
            Me.picSplashDE.Visible = False
            Me.picSplashEN.Visible = True
            pictureHeight = Me.picSplashEN.Image.Size.Height
            pictureWidth = Me.picSplashEN.Image.Size.Width
        End If
        ' splash screen size is set to the size of the picture
        Me.Height = pictureHeight
        Me.Width = pictureWidth
        ' This centres the form on the primary screen's working area, replacing the designer's
        ' CenterScreen placement. CType rounds halves to even: for a height of 1040 and an image
        ' of 181, 520 - 90.5 = 429.5 becomes 430.
        Me.Top = CType(Screen.PrimaryScreen.WorkingArea.Height / 2 - Me.Height / 2, Int32)
        Me.Left = CType(Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2, Int32)
    End Sub
End Class
