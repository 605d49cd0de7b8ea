Imports System
Module consts
    ' names are uppercase with underscores between words, as a way of distinguishing them as constants
    ' the block declaration is organized by type so that they can be grouped and easily browsed (I.E., everything that has a type of String goes together, etc)

    Public Const SITE_URL As String = "http://glyphx.example/"

    ''' <summary>
    ''' This is both the width and height of each sheet cell and the spacing between footprints.
    ''' </summary>
    Public Const GLYPH_SPRITE_SIZE As Integer = 12
    Public Const FPS As Integer = 24
    Public Const RNG_MIN As Integer = 1
    ''' <summary>
    ''' Random.Next excludes RNG_MAX, so rolls run 1..99.
    ''' </summary>
    Public Const RNG_MAX As Integer = 100
    Public Const GLYPH_MORPH_RATIO As Integer = 20
    Public Const GLYPH_SPEED_MIN As Integer = 1
    Public Const GLYPH_SPEED_MAX As Integer = 5
    Public Const GLYPH_DECAY_MIN As Integer = 1
    Public Const GLYPH_DECAY_MAX As Integer = 5
    Public Const GLYPHMAP_ITEMS As Integer = 48
    ''' <summary>
    ''' This is both the strip height and the Y beyond which a glyph is replaced.
    ''' </summary>
    Public Const CANVAS_HEIGHT As Integer = 40
End Module
