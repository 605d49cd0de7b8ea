Imports SdlDotNet
Imports SdlDotNet.Core
Imports SdlDotNet.Graphics
Imports SdlDotNet.Windows
Imports System.Drawing
Imports System
Imports System.Random
Imports System.Object
Imports System.Collections.Generic

''' <summary>
''' The glyphs fall through an off-screen buffer that is rebuilt from the background surface on
''' every tick and then copied to the visible control.
''' </summary>
Public Class canvasForm
    Private rng As New Random
    Private footprints As New List(Of footprint)
    Private glyphs As New List(Of glyph)

    Private glyphmap, background, buffer As SdlDotNet.Graphics.Surface
    Private canvas As SdlDotNet.Windows.SurfaceControl
    Private canvas_width As Integer

    Public Property background_Color As System.Drawing.Color
        Get
            Return _Background_Color
        End Get
        Set(ByVal value As System.Drawing.Color)
            Me._Background_Color = value
            ' The background surface exists only after setup_background has run, so setting this
            ' colour before Load would hit Nothing.
            Me.background.Fill(value)
        End Set
    End Property
    Private _Background_Color As System.Drawing.Color = Color.Black

    Public Property Trails As Boolean
        Get
            Return _Trails
        End Get
        Set(ByVal value As Boolean)
            Me._Trails = value
        End Set
    End Property
    Private _Trails As Boolean

    Public Property Orientation As System.Windows.Forms.SortOrder
        Get
            Return _Orientation
        End Get
        Set(ByVal value As System.Windows.Forms.SortOrder)
            Me._Orientation = value
        End Set
    End Property
    Private _Orientation As System.Windows.Forms.SortOrder

    Public Property Max_onscreen_glyphs As Integer
        Get
            Return _Max_onscreen_glyphs
        End Get
        Set(ByVal value As Integer)
            Me._Max_onscreen_glyphs = value
        End Set
    End Property
    Private _Max_onscreen_glyphs As Integer

    Public Sub setup_canvas()
        SdlDotNet.Core.Events.TargetFps = consts.FPS ' this controls the speed at which the screen redraws
        canvas = New SdlDotNet.Windows.SurfaceControl ' this creates the visible Sdl drawing surface
        canvas.Width = Me.Width ' sets it to 100% width (same as this form)
        canvas.Height = Me.Height ' sets it to 100% height (same as this form)
        canvas.Region = New Region(Me.ClientRectangle) ' this should expose the entire face of the surface for drawing on
        canvas.BackColor = Color.Black
        Me.Controls.Add(canvas) ' add the new sdl surfacecontrol to this form's controls collection
    End Sub
    Public Sub setup_background()
        background = New SdlDotNet.Graphics.Surface(canvas.Width, canvas.Height)
        background.Fill(Me.background_Color)
    End Sub
    Public Sub setup_buffer()
        buffer = New SdlDotNet.Graphics.Surface(canvas.Width, canvas.Height)
    End Sub
    Public Sub setup_screen_size()
        canvas_width = Screen.PrimaryScreen.Bounds.Width
        Me.Width = canvas_width
        Me.Height = consts.CANVAS_HEIGHT
        Me.Left = 0
        ' Ascending pins the strip to the top edge. Any other value, including the default None,
        ' pins it to the bottom. Only the primary screen is used.
        If (Me.Orientation = System.Windows.Forms.SortOrder.Ascending) Then
            Me.Top = 0
        Else
            Me.Top = Screen.PrimaryScreen.Bounds.Height - consts.CANVAS_HEIGHT
        End If
    End Sub
    Public Sub setup_glyphmap()
        ' This overwrites any value set before Load, so every run starts with 25 glyphs.
        Me.Max_onscreen_glyphs = 25

        glyphmap = New Surface(My.Resources.glyphmap) ' load the glyph spritesheet
        Dim ctr As Integer

        ' set up the initial set of glyphs
        For ctr = 1 To Me.Max_onscreen_glyphs
            glyphs.Add(create_glyph())
        Next
    End Sub
    Public Sub setup_window()
        Me.Text = My.Application.Info.ProductName
        ShowInTaskbar = False
    End Sub
    Public Sub setup_handlers()
        AddHandler SdlDotNet.Core.Events.Tick, AddressOf Tick
        ' This must stay last in Load, because Tick draws with the canvas, buffer, background and
        ' glyphmap built before it.
        SdlDotNet.Core.Events.Run()
    End Sub

    Public Function create_glyph() As glyph
        Dim g As New glyph

        ' Random.Next excludes its upper bound, so X is 0..width-1, Speed 1..4, Index 0..47 and
        ' Decay 1..4. Volatility is 1..99 \ 20, which gives 0..4.
        g.X = rng.Next(canvas_width)
        ' The glyph starts one sprite height above the strip so it slides in rather than popping
        ' into view.
        g.Y = (consts.GLYPH_SPRITE_SIZE * -1)
        g.Speed = rng.Next(consts.GLYPH_SPEED_MIN, consts.GLYPH_SPEED_MAX)
        g.Volatility = rng.Next(consts.RNG_MIN, consts.RNG_MAX) \ consts.GLYPH_MORPH_RATIO
        g.Index = rng.Next(consts.GLYPHMAP_ITEMS)
        g.Decay = rng.Next(consts.GLYPH_DECAY_MIN, consts.GLYPH_DECAY_MAX)

        Return g
    End Function
    Public Sub mutate_glyph(ByVal g As glyph)
        Dim i As Integer = rng.Next(consts.RNG_MIN, consts.RNG_MAX)
        ' i is 1..99, so the chance of a morph on each tick is (Volatility-1)/99. A volatility of
        ' 4 gives 3/99, and 0 or 1 never morph.
        If (g.Volatility > i) Then g.Index = rng.Next(consts.GLYPHMAP_ITEMS)

        If (Trails) Then
            ' this is called every time a glyph is mutated so long as .Trails is true;
            ' however, glyph.spawn_footprint() only returns a trail once the glyph has moved GLYPH_SPRITE_SIZE pixels so that it doesn't pile up densely
            Dim f As footprint = g.spawn_footprint()
            If (Not (IsNothing(f))) Then
                footprints.Add(f)
            End If
        End If

    End Sub
    Private Sub canvasForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters: the canvas copies the form's size, and both surfaces copy the canvas
        ' size.
        setup_screen_size()
        setup_canvas()
        setup_background()
        setup_buffer()
        setup_glyphmap()
        setup_window()
        setup_handlers()
    End Sub
    Private Sub canvasForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Ending the SDL event loop stops Tick firing on a closing form.
        Core.Events.QuitApplication()
    End Sub

    Public Sub Tick(ByVal sender As Object, ByVal e As SdlDotNet.Core.TickEventArgs)
        With buffer
            ' Each frame starts from the background fill. Footprints reappear only because they
            ' are redrawn while alive.
            .Erase(New Rectangle(0, 0, canvas_width, consts.CANVAS_HEIGHT), background)
        End With

        ' draw footprints (an expired footprint is removed and the counter stepped back, so the next one isn't skipped)
        Dim fctr, gctr As Integer
        Dim f As footprint
        Dim g As glyph
        ' The loop bound is fixed when the loop starts, so the Count guard stops removals from
        ' indexing past the end.
        For fctr = 0 To footprints.Count - 1
            If (fctr < footprints.Count) Then
                f = footprints.Item(fctr)
                ' IsAlive ages the footprint on every call, so it must be called exactly once per
                ' frame.
                If (f.IsAlive()) Then
                    ' Footprints are drawn before the glyphs so the moving glyphs sit on top.
                    buffer.Blit(glyphmap, f.ToDestPoint(), f.ToBlurSourceRect())
                Else
                    footprints.RemoveAt(fctr)
                    fctr -= 1
                End If
            End If
        Next

        ' move, change (mutate), and redraw glyphs
        For gctr = 0 To glyphs.Count - 1
            If (gctr < glyphs.Count) Then
                g = glyphs.Item(gctr)
                Me.mutate_glyph(g)

                ' this increases the glyph's y position to give it a movement sense  
                g.Y += g.Speed

                ' this is the drawing part, which happens next
                buffer.Blit(glyphmap, g.ToDestPoint(), g.ToBlurSourceRect())
                ' The blur row is drawn first and the sharp row over it, at the same point.
                buffer.Blit(glyphmap, g.ToDestPoint(), g.ToSourceRect())

                ' the last part checks to see if the glyph is gone from the screen (I.E., y > canvas height) and if so, it removes it and immediately creates a new one to replace it
                If (g.Y > consts.CANVAS_HEIGHT) Then
                    glyphs.RemoveAt(gctr)
                    gctr -= 1
                    ' The list is refilled only when a glyph leaves. Raising the maximum adds
                    ' several glyphs at that moment, and lowering it lets the population shrink as
                    ' glyphs drop out. Appended glyphs are first moved on the next tick.
                    While (glyphs.Count < Max_onscreen_glyphs)
                        glyphs.Add(create_glyph())
                    End While
                End If
            End If
        Next
        ' Composing off-screen and copying once means a partly drawn frame is never shown.
        canvas.Blit(buffer)
        canvas.Update()
    End Sub


    Private Sub canvasForm_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        ' This snaps the strip back to its screen edge whenever it is moved.
        setup_screen_size()
    End Sub
End Class
