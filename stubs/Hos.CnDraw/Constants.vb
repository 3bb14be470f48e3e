' Stands in for the Hos.CnDraw report engine: the Hos.CnDraw.Constants enumerations that the
' program's callers use (clsCoRep.vb, frmConfig.vb). Written from those callers only.
Namespace Hos.CnDraw.Constants

    ''' <summary>Line style of lines and shape outlines.</summary>
    Public Enum ConLineStyle
        conLineSolid = 0
        conLineDot = 1
        conLineDash = 2
        conLineDashDotLine = 3
        conLineDashDotDotLine = 4
    End Enum

    ''' <summary>Fill of boxes, circles, chords and pies.</summary>
    Public Enum ConFillPattern
        conPatternNoFill = 0
        conPatternWhite = 1
        conPatternUpperRight = 2
        conPatternLowerRight = 3
        conPatternVertical = 4
        conPatternHorizontal = 5
        conPatternCross = 6
        conPatternShakure = 7
        conPatternShakureBack = 8
        conPatternMedama = 9
        conPatternWRound = 10
        conPatternSparseDot = 11
        conPatternDenseDot = 12
        conPatternCover = 13
    End Enum

    ''' <summary>Result of CnDraw.ShowPrinterSetup.</summary>
    Public Enum ConDialogResult
        ConDialogOK = 1
        ConDialogCancel = 2
    End Enum

    ''' <summary>Paper orientation of a printer.</summary>
    Public Enum ConOrientation
        conVertical = 1
        conHorizontal = 2
    End Enum

    ''' <summary>Kind of file a CnFileOutJob writes.</summary>
    Public Enum ConFileType
        conPrnFile = 0
        conTiffFile = 1
        conImageFile = 2
        conPdfFile = 3
    End Enum

    ''' <summary>Width of half-width characters relative to full-width ones.</summary>
    Public Enum ConCharacterRatio
        conRatio1_2 = 0
        conRatio2_3 = 1
    End Enum

    ''' <summary>Rotation of a text, counter-clockwise.</summary>
    Public Enum ConAngle
        conAngle0 = 0
        conAngle90 = 90
        conAngle180 = 180
        conAngle270 = 270
    End Enum

    ''' <summary>Writing direction of a text.</summary>
    Public Enum ConDirection
        conHorizontal = 0
        conInverted = 1
        conPortrait = 2
        conReversePortrait = 3
    End Enum

    ''' <summary>Horizontal alignment of a text in its box.</summary>
    Public Enum ConAlignment
        conAlignLeftBottom = 0
        conAlignCenterBottom = 1
        conAlignRightBottom = 2
        conAlignFullBottom = 3
    End Enum

    ''' <summary>Vertical alignment of a text in its box.</summary>
    Public Enum ConVerticalAlignment
        conVertAlignTop = 0
        conVertAlignCenter = 1
        conVertAlignBottom = 2
    End Enum

    ''' <summary>Kind of CnArc: open arc, chord (closed by a straight line) or pie.</summary>
    Public Enum ConArcType
        conArc = 0
        conChord = 1
        conPie = 2
    End Enum

End Namespace
