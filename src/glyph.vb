' Holds one falling character: its column, height, sprite sheet index, speed, and the odds and
' fading rate used for the trail it leaves. canvasForm creates it above the top edge, moves it
' down by Speed each frame, may swap its Index, and draws it through the rectangles here.
' spawn_footprint drops a footprint at most once per sprite height of travel.
Imports SdlDotNet
Imports SdlDotNet.Core
Imports SdlDotNet.Graphics
Imports System.Drawing
Imports System
Public Class glyph
    ''' <summary>
    ''' Y of the last footprint; it starts at 0 while a new glyph starts at Y -12, so no footprint
    ''' appears until Y reaches 12.
    ''' </summary>
    Private last_footprint_offset As Integer = 0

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

    Public Property Index As Integer
        Get
            Return _Index
        End Get
        Set(ByVal value As Integer)
            Me._Index = value
        End Set
    End Property
    Private _Index As Integer

    ''' <summary>
    ''' Set from a 1-99 draw integer-divided by 20, giving 0 to 4; canvasForm swaps Index when its
    ''' own 1-99 draw is below this, so a volatility of 4 changes sprite on about 3 frames in 99.
    ''' </summary>
    Public Property Volatility As Integer
        Get
            Return _Volatility
        End Get
        Set(ByVal value As Integer)
            Me._Volatility = value
        End Set
    End Property
    Private _Volatility As Integer

    Public Property Decay As Integer
        Get
            Return _Decay
        End Get
        Set(ByVal value As Integer)
            Me._Decay = value
        End Set
    End Property
    Private _Decay As Integer

    Public Property Speed As Integer
        Get
            Return _Speed
        End Get
        Set(ByVal value As Integer)
            Me._Speed = value
        End Set
    End Property
    Private _Speed As Integer

    Public Function spawn_footprint() As footprint
        If ((Me.Y - last_footprint_offset) >= consts.GLYPH_SPRITE_SIZE) Then
            last_footprint_offset = Me.Y
            Dim f As New footprint
            With f
                .X = Me.X
                .Y = Me.Y
                .Index = Me.Index
                .Decay = Me.Decay
                .Life = 100
            End With
            Return f
        End If
        Return Nothing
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
