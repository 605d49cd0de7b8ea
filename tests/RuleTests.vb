Imports Glyphx

Public Class RuleTests
    <Fact>
    Public Sub Glyph_LeavesAFootprintEvery12Pixels_CopyingItsPlaceShapeAndDecay()
        Dim g As New glyph With {.X = 7, .Y = -12, .Index = 5, .Decay = 3}
        Dim placed As New List(Of Integer)
        ' Y steps one pixel at a time; footprints come only at 12, 24 and 36, and -12 and 0 give
        ' none.
        For y As Integer = -12 To 40
            g.Y = y
            Dim f As footprint = g.spawn_footprint()
            If f IsNot Nothing Then
                placed.Add(f.Y)
                ' Each footprint copies the glyph's X, Index and Decay and starts with Life 100.
                Assert.Equal({7, 5, 3, 100}, {f.X, f.Index, f.Decay, f.Life})
            End If
        Next
        Assert.Equal({12, 24, 36}, placed)
    End Sub

    <Fact>
    Public Sub Footprint_LivesUntilDecayDrainsItsLife()
        Dim f As New footprint With {.Life = 100, .Decay = 4}
        ' Each IsAlive call drains Decay from Life: 4 a call empties 100 in 25 calls, so the 25th
        ' call fails.
        For frame As Integer = 1 To 24
            Assert.True(f.IsAlive())
        Next
        Assert.False(f.IsAlive())
    End Sub

    <Fact>
    Public Sub SpriteCells_SharpRowAboveTheBlurredRow()
        Dim g As New glyph With {.Index = 5}
        Dim f As New footprint With {.Index = 5}
        ' Cells are 12 pixels square, so Index 5 starts at x = 60; row 0 holds sharp art and row
        ' 12 blurred art, which glyphs and footprints share.
        Assert.Equal(New Rectangle(60, 0, 12, 12), g.ToSourceRect())
        Assert.Equal(New Rectangle(60, 12, 12, 12), g.ToBlurSourceRect())
        Assert.Equal(New Rectangle(60, 12, 12, 12), f.ToBlurSourceRect())
    End Sub
End Class
