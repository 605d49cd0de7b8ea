' Shows and edits the live settings of the default canvasForm instance: background colour, trails
' and glyph population. Each control writes straight back to canvasForm, so changes apply without
' a restart.
Imports System.Windows.Forms
Public Class optionsForm
    ''' <summary>
    ''' Stays True while Load copies the current values into the controls, so the change handlers
    ''' skip those writes.
    ''' </summary>
    Private loading As Boolean = True
    Private Sub optionsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.ProductName() & " options"
        Me.btnColor.BackColor = canvasForm.background_Color
        Me.chkTrails.Checked = canvasForm.Trails
        Me.txtPopulation.Value = canvasForm.Max_onscreen_glyphs
        Me.loading = False
    End Sub
    Private Sub chkTrails_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTrails.CheckedChanged
        If (Me.loading) Then Exit Sub
        canvasForm.Trails = Me.chkTrails.Checked
    End Sub
    Private Sub txtPopulation_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPopulation.ValueChanged
        If (Me.loading) Then Exit Sub
        ' Raising the cap lets Tick top up when the next glyph falls off; lowering it removes
        ' nothing at once, since Tick only adds while below the cap.
        canvasForm.Max_onscreen_glyphs = System.Convert.ToInt32(Me.txtPopulation.Value)
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click
        Dim c As New ColorDialog()
        c.AllowFullOpen = True
        c.AnyColor = True
        c.Color = canvasForm.background_Color
        c.FullOpen = True
        If (c.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            canvasForm.background_Color = c.Color
            Me.btnColor.BackColor = c.Color
        End If
        c.Dispose()
    End Sub
End Class
