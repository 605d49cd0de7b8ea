' Stand-in for SDL.NET's SdlDotNet.Core.Events, which no registry serves. Run starts a Windows Forms
' timer and returns, so that a form's Load that calls it still returns and the form is shown; Tick is
' then raised on the UI thread about TargetFps times a second until QuitApplication.
Namespace Core
    Public Class TickEventArgs
        Inherits System.EventArgs
    End Class

    Public NotInheritable Class Events
        Private Shared WithEvents timer As System.Windows.Forms.Timer

        Public Shared Property TargetFps As Integer = 60

        Public Shared Event Tick As System.EventHandler(Of TickEventArgs)

        Public Shared Sub Run()
            ' Made here, the timer ticks through the calling thread's message loop.
            timer = New System.Windows.Forms.Timer With {.Interval = System.Math.Max(1, 1000 \ TargetFps), .Enabled = True}
        End Sub

        Public Shared Sub QuitApplication()
            timer?.Dispose()
        End Sub

        Private Shared Sub timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timer.Tick
            RaiseEvent Tick(Nothing, New TickEventArgs)
        End Sub
    End Class
End Namespace
