Imports Glyphx

''' <summary>
''' Each test starts the program's forms as My.Forms hands them out on the test's thread, and leaves
''' through the tray menu's Exit, which disposes them so that the next test gets new ones.
''' </summary>
Public Class ProgramTests
    Private Shared Function Start() As AboutForm
        Dim about As AboutForm = Global.Glyphx.My.MyProject.Forms.AboutForm
        about.Show()
        Application.DoEvents()
        Return about
    End Function

    ''' <summary>
    ''' Each read returns the current default instance, so once Exit disposes the strip the next
    ''' read gives a new form; the Exit test keeps the old strip in a local for that reason.
    ''' </summary>
    Private Shared ReadOnly Property Strip As canvasForm
        Get
            Return Global.Glyphx.My.MyProject.Forms.canvasForm
        End Get
    End Property

    ''' <summary>
    ''' Runs the message loop for the given wall-clock time, so Windows Forms timers such as the
    ''' stub's event loop can fire; the 10 ms sleep keeps the wait from spinning a core.
    ''' </summary>
    Private Shared Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do While Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Reads a private instance field by reflection; a misspelt or renamed field makes GetField
    ''' return Nothing, and the call then throws, so the test fails instead of passing silently.
    ''' </summary>
    Private Shared Function Field(ByVal owner As Object, ByVal name As String) As Object
        Return owner.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(owner)
    End Function

    ''' <summary>
    ''' Matches by exact ARGB, alpha included; copying into a Bitmap gives GetPixel for any Image. A
    ''' 1920×40 strip means 76,800 calls.
    ''' </summary>
    Private Shared Function CountPixels(ByVal image As Image, ByVal color As Color) As Integer
        Dim bitmap As New Bitmap(image)
        Dim count As Integer
        For x As Integer = 0 To bitmap.Width - 1
            For y As Integer = 0 To bitmap.Height - 1
                If bitmap.GetPixel(x, y).ToArgb() = color.ToArgb() Then count += 1
            Next
        Next
        Return count
    End Function

    <Fact>
    Public Sub Start_ShowsAboutTrayAndOneStripAtTheBottomEdge()
        Dim about As AboutForm = Start()
        Try
            Assert.True(about.Visible)
            Assert.Equal("Glyphx", about.lblTitle.Text)
            Assert.StartsWith("v 1.0", about.lblVersion.Text)
            Assert.Equal("http://project-site.example/", about.lnkSite.Text)
            Assert.NotNull(about.BackgroundImage)
            Assert.Equal("Glyphx", about.trayIcon.Text)
            Dim screen As Rectangle = Windows.Forms.Screen.PrimaryScreen.Bounds
            Assert.True(Strip.Visible)
            ' The strip is full width and 40 pixels tall on the bottom edge: on a 1920×1080 screen
            ' that is (0, 1040, 1920, 40).
            Assert.Equal(New Rectangle(0, screen.Height - 40, screen.Width, 40), Strip.Bounds)
            ' A second Load would add a second canvas behind the first.
            Assert.Equal(1, Strip.Controls.Count)
        Finally
            about.cmiExit.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub AboutWindow_HidesAfterItsTimer_AndStaysWhenReopenedUntilClicked()
        Dim about As AboutForm = Start()
        Try
            ' The window's own timer hides it during this wait; reopened from the tray menu, the
            ' same wait must leave it shown.
            Pump(2800)
            Assert.False(about.Visible)
            about.cmiAbout.PerformClick()
            Pump(2800)
            Assert.True(about.Visible)
            ' OnMouseClick is protected, so it is invoked by reflection to raise a left click at
            ' (5, 5) without real input.
            GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(about, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
            Assert.False(about.Visible)
        Finally
            about.cmiExit.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub Tick_MovesGlyphsDownAndDrawsThemOnTheStrip()
        Dim about As AboutForm = Start()
        Try
            Dim glyphs As List(Of glyph) = Field(Strip, "glyphs")
            Dim first As glyph = glyphs(0)
            ' Y is kept before the ticks so that the distance moved can be checked afterwards.
            Dim y As Integer = first.Y
            For i As Integer = 1 To 10
                Strip.Tick(Nothing, Nothing)
            Next
            ' Each Tick moves a glyph down by its Speed, so at speed 3 ten ticks take Y from -12
            ' to 18.
            Assert.Equal(y + 10 * first.Speed, first.Y)
            Dim shown As Image = CType(Strip.Controls(0), PictureBox).Image
            ' The glyph map's pixel at (5, 5) stands for a colour from the glyph art; finding it
            ' in the picture box's image shows that the tick drew glyphs and pushed them to the
            ' screen.
            Assert.True(CountPixels(shown, Global.Glyphx.My.Resources.glyphmap.GetPixel(5, 5)) > 0)
        Finally
            about.cmiExit.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub Options_ShowsTheStripsSettingsAndChangesThem()
        Dim about As AboutForm = Start()
        Try
            about.cmiOptions.PerformClick()
            Dim options As optionsForm = Global.Glyphx.My.MyProject.Forms.optionsForm
            ' These are the strip's defaults: a black background, 25 glyphs and trails off.
            Assert.Equal(Color.Black.ToArgb(), options.btnColor.BackColor.ToArgb())
            Assert.Equal(25D, options.txtPopulation.Value)
            Assert.False(options.chkTrails.Checked)

            ' The strip is updated as soon as a control changes, with no Apply step.
            options.chkTrails.Checked = True
            options.txtPopulation.Value = 30
            Assert.True(Strip.Trails)
            Assert.Equal(30, Strip.Max_onscreen_glyphs)
            ' Every starting glyph, even at speed 1, has left the strip within 53 ticks.
            For i As Integer = 1 To 60
                Strip.Tick(Nothing, Nothing)
            Next
            ' After 60 ticks the population has refilled to the new maximum, and trails have left
            ' footprints behind.
            Assert.Equal(30, CType(Field(Strip, "glyphs"), List(Of glyph)).Count)
            Assert.NotEmpty(CType(Field(Strip, "footprints"), List(Of footprint)))

            options.btnClose.PerformClick()
            ' Close disposes the options form instead of hiding it, so My.Forms hands out a new
            ' one next time.
            Assert.True(options.IsDisposed)
        Finally
            about.cmiExit.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub BackgroundColour_RepaintsTheStrip()
        Dim about As AboutForm = Start()
        Try
            Strip.background_Color = Color.Navy
            Strip.Tick(Nothing, Nothing)
            Dim shown As Image = CType(Strip.Controls(0), PictureBox).Image
            ' More than half the image must be the new colour: for 1920×40 = 76,800 pixels, that
            ' is over 38,400 navy ones.
            Assert.True(CountPixels(shown, Color.Navy) > shown.Width * shown.Height \ 2)
        Finally
            about.cmiExit.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub Exit_AfterTheAboutWindowHid_DisposesFormsAndTrayAndStopsTheEventLoop()
        Dim about As AboutForm = Start()
        Dim trayDisposed As Boolean
        AddHandler about.trayIcon.Disposed, Sub() trayDisposed = True
        Dim ticks As Integer
        ' Counts ticks from the shared stub event to tell whether the event loop is still running.
        Dim count As EventHandler(Of SdlDotNet.Core.TickEventArgs) = Sub() ticks += 1
        AddHandler SdlDotNet.Core.Events.Tick, count
        Try
            ' The window is hidden first, so Exit must work while the window is not on screen.
            about.Hide()
            Pump(300)
            Assert.True(ticks > 0)
            Dim closedStrip As canvasForm = Strip
            about.cmiExit.PerformClick()
            ' The count is reset here, so any tick in the next 300 ms would mean the event loop
            ' outlived Exit.
            ticks = 0
            Pump(300)
            Assert.True(about.IsDisposed)
            Assert.True(closedStrip.IsDisposed)
            Assert.True(trayDisposed)
            Assert.Equal(0, ticks)
        Finally
            ' The event is shared, so the handler must be removed or it would keep counting in
            ' later tests.
            RemoveHandler SdlDotNet.Core.Events.Tick, count
        End Try
    End Sub

    <Fact>
    Public Sub Strip_SnapsBackToItsEdge_TopWhenAscending()
        Dim about As AboutForm = Start()
        Try
            Dim screen As Rectangle = Windows.Forms.Screen.PrimaryScreen.Bounds
            ' A moved strip is pulled back within a few pumped messages: to the bottom edge by
            ' default, and to the top once Orientation is Ascending.
            Strip.Location = New Point(100, 100)
            Pump(200)
            Assert.Equal(New Point(0, screen.Height - 40), Strip.Location)
            Strip.Orientation = SortOrder.Ascending
            Strip.Location = New Point(100, 100)
            Pump(200)
            Assert.Equal(New Point(0, 0), Strip.Location)
        Finally
            about.cmiExit.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub CreateGlyph_StartsAboveTheStripWithinItsRanges()
        Dim about As AboutForm = Start()
        Try
            For i As Integer = 1 To 500
                Dim g As glyph = Strip.create_glyph()
                ' New glyphs start one 12-pixel cell above the strip, so they slide in from above
                ' its top edge.
                Assert.Equal(-12, g.Y)
                Assert.InRange(g.X, 0, Windows.Forms.Screen.PrimaryScreen.Bounds.Width - 1)
                Assert.InRange(g.Speed, 1, 4)
                ' Index stays within the 48 cells of the glyph map.
                Assert.InRange(g.Index, 0, 47)
                Assert.InRange(g.Decay, 1, 4)
                Assert.InRange(g.Volatility, 0, 4)
            Next
        Finally
            about.cmiExit.PerformClick()
        End Try
    End Sub
End Class
