' Holds a fading copy of a glyph left at a fixed spot, which canvasForm.Tick draws each frame from
' the blurred row of the sprite sheet until its Life runs out. glyph.spawn_footprint creates it,
' copying position, sprite index and Decay and starting Life at 100.
Imports SdlDotNet
Imports SdlDotNet.Core
Imports SdlDotNet.Graphics
Imports System.Drawing
Imports System
Public Class footprint
    Public Property Index As Integer
        Get
            Return _Index
        End Get
        Set(ByVal value As Integer)
            Me._Index = value
        End Set
    End Property
    Private _Index As Integer

    Public Property X As Integer
        Get
            Return _X
        End Get
        Set(ByVal value As Integer)
            Me._X = value
        End Set
    End Property
    Private _X As Integer

    Public Property Y As Integer
        Get
            Return _Y
        End Get
        Set(ByVal value As Integer)
            Me._Y = value
        End Set
    End Property
    Private _Y As Integer

    Public Property Decay As Integer
        Get
            Return _Decay
        End Get
        Set(ByVal value As Integer)
            Me._Decay = value
        End Set
    End Property
    Private _Decay As Integer

    Public Property Life As Integer
        Get
            Return _Life
        End Get
        Set(ByVal value As Integer)
            Me._Life = value
        End Set
    End Property
    Private _Life As Integer

    ''' <summary>
    ''' Each call subtracts Decay, so it must run only once per frame; with Life 100 and Decay 4,
    ''' the 25th call reaches 0 and returns False, so the footprint is drawn on 24 frames.
    ''' </summary>
    Public Function IsAlive() As Boolean
        Life -= Decay
        Return (Life > 0)
    End Function
    Public Function ToDestPoint() As Point
        Return New Point(X, Y)
    End Function
    Public Function ToSourceRect() As Rectangle
        Return New Rectangle(Index * consts.GLYPH_SPRITE_SIZE, 0, consts.GLYPH_SPRITE_SIZE, consts.GLYPH_SPRITE_SIZE)
    End Function
    Public Function ToBlurSourceRect() As Rectangle
        Return New Rectangle(Index * consts.GLYPH_SPRITE_SIZE, consts.GLYPH_SPRITE_SIZE, consts.GLYPH_SPRITE_SIZE, consts.GLYPH_SPRITE_SIZE)
    End Function
End Class
