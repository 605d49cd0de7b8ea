' Shows product name, version and a background image, then opens canvasForm as an owned window.
' Clicks and the timer only hide this form, so the tray menu can show it again or open
' optionsForm. Exit closes it, and its closed handler then tears down the tray icon and
' canvasForm.
Imports SDL = SdlDotNet.Core
Imports SDLG = SdlDotNet.Graphics


Public Class AboutForm
    Private Sub AboutForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lnkSite.Text = "http://project-site.example/"
        ' The link area starts at 0 and spans the full length of the same string, so the whole
        ' label text is clickable.
        lnkSite.LinkArea = New LinkArea(0, "http://project-site.example/".Length)
        lblTitle.Text = My.Application.Info.ProductName
        Me.set_versionstring()
        trayIcon.Text = My.Application.Info.ProductName
        Me.Text = My.Application.Info.ProductName
        Me.BackgroundImage = My.Resources.about_icon
        Me.Show()
        ' Passing Me makes this form the owner of canvasForm.
        canvasForm.Show(Me)
    End Sub
    Public Sub set_versionstring()
        Dim v As Version = My.Application.Info.Version
        Dim buildstr As String
        Dim revstr As String
        If v.Build > 0 Then buildstr = String.Format("build {0}", v.Build)
        If v.Revision > 0 Then revstr = String.Format("r{0}", v.Revision)
        lblVersion.Text = String.Format("v {0}.{1} {2}{3}", v.Major, v.Minor, buildstr, revstr)
    End Sub
    ''' <summary>
    ''' Hiding instead of closing keeps the tray icon and canvasForm alive.
    ''' </summary>
    Private Sub AboutForm_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        Me.Hide()
    End Sub

    Private Sub cmiAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiAbout.Click
        Me.Show()
    End Sub

    Private Sub cmiOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiOptions.Click
        optionsForm.Show()
    End Sub

    Private Sub cmiExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiExit.Click
        ' Closing raises FormClosed, which ends the program's windows.
        Me.Close()
    End Sub

    Private Sub AboutForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Mono's NotifyIcon ignores the designer's container and Mono's Dispose leaves owned forms open,
        ' so the tray icon is disposed and the strip closed (its FormClosing stops the event loop) here.
        trayIcon.Dispose()
        canvasForm.Close()
    End Sub

    Private Sub tmrClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClose.Tick
        ' Stopping first makes each timer start hide the form only once.
        tmrClose.Stop()
        Me.Hide()
    End Sub

    Private Sub lnkSite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSite.LinkClicked
        Try
            Process.Start("http://project-site.example/")
        Catch ex As Exception
            ' A failed browser launch is shown to the user instead of escaping the event handler.
            MessageBox.Show(ex.Message, "error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
