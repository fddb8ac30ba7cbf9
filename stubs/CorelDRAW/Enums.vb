' Stand-in for the CorelDRAW object model: the enumerations the program uses.

Namespace CorelDRAW

    Public Enum cdrUnit
        cdrTenthMicron = 0
        cdrInch = 1
        cdrFoot = 2
        cdrMillimeter = 3
        cdrCentimeter = 4
        cdrPixel = 5
        cdrMile = 6
        cdrMeter = 7
        cdrKilometer = 8
        cdrDidots = 9
        cdrAgate = 10
        cdrYard = 11
        cdrPica = 12
        cdrCicero = 13
        cdrPoint = 14
    End Enum

    Public Enum cdrReferencePoint
        cdrTopRight = 1
        cdrTopMiddle = 2
        cdrTopLeft = 3
        cdrMiddleLeft = 4
        cdrBottomLeft = 5
        cdrBottomMiddle = 6
        cdrBottomRight = 7
        cdrMiddleRight = 8
        cdrCenter = 9
    End Enum

    Public Enum cdrShapeType
        cdrNoShape = 0
        cdrRectangleShape = 1
        cdrEllipseShape = 2
        cdrCurveShape = 3
        cdrPolygonShape = 4
        cdrBitmapShape = 5
        cdrTextShape = 6
        cdrGroupShape = 7
        cdrSelectionShape = 8
    End Enum

    Public Enum cdrFillType
        cdrNoFill = 0
        cdrUniformFill = 1
        cdrFountainFill = 2
    End Enum

    Public Enum cdrOutlineType
        cdrNoOutline = 0
        cdrOutline = 1
    End Enum

    ''' <summary>Absolute = length from the start (the callers pass 0 with a distance), relative = 0..1 of the length (the callers pass 1 with 0 and 1).</summary>
    Public Enum cdrSegmentOffsetType
        cdrAbsoluteSegmentOffset = 0
        cdrRelativeSegmentOffset = 1
        cdrParamSegmentOffset = 2
    End Enum

    Public Enum cdrNodeType
        cdrCuspNode = 0
        cdrSmoothNode = 1
        cdrSymmetricalNode = 2
        cdrMixedNodes = 3
    End Enum

    Public Enum cdrSegmentType
        cdrCurveSegment = 0
        cdrLineSegment = 1
        cdrMixedSegments = 2
    End Enum

    Public Enum cdrPositionOfPointOverShape
        cdrOutsideShape = 0
        cdrOnMarginOfShape = 1
        cdrInsideShape = 2
    End Enum

    Public Enum cdrCursorShape
        cdrCursorWinArrow = 0
        cdrCursorPick = 2
        cdrCursorPickOvertarget = 3
        cdrCursorExtPick = 4
        cdrCursorEyeDrop = 5
        cdrCursorICrop = 6
        cdrCursorSmallcrosshair = 396
    End Enum

    Public Enum cdrContourDirection
        cdrContourInside = 0
        cdrContourOutside = 1
        cdrContourToCenter = 2
    End Enum

    Public Enum cdrContourEndCapType
        cdrContourButtCap = 0
        cdrContourRoundCap = 1
        cdrContourSquareCap = 2
    End Enum

    Public Enum cdrContourCornerType
        cdrContourCornerMiteredOffset = 0
        cdrContourCornerRound = 1
        cdrContourCornerBevel = 2
        cdrContourCornerMitered = 3
        cdrContourCornerMiteredOffsetBevel = 4
        cdrContourCornerMiteredBevel = 5
    End Enum

    Public Enum cdrFountainFillBlendType
        cdrDirectFountainFillBlend = 0
        cdrRainbowCWFountainFillBlend = 1
        cdrRainbowCCWFountainFillBlend = 2
        cdrCustomFountainFillBlend = 3
    End Enum

    Public Enum cdrBlendMode
        cdrBlendSteps = 0
        cdrBlendSpacing = 1
    End Enum

    Public Enum cdrAlignment
        cdrNoAlignment = 0
        cdrLeftAlignment = 1
        cdrRightAlignment = 2
        cdrCenterAlignment = 3
        cdrFullJustifyAlignment = 4
        cdrForceJustifyAlignment = 5
        cdrMixedAlignment = 6
    End Enum

    Public Enum cdrAlignType
        cdrAlignLeft = 1
        cdrAlignRight = 2
        cdrAlignHCenter = 3
        cdrAlignTop = 4
        cdrAlignBottom = 8
        cdrAlignVCenter = 12
    End Enum

    Public Enum cdrDistributeType
        cdrDistributeLeft = 1
        cdrDistributeRight = 2
        cdrDistributeHCenter = 3
        cdrDistributeTop = 4
        cdrDistributeBottom = 8
        cdrDistributeVCenter = 12
    End Enum

    Public Enum cdrAntiAliasingType
        cdrNoAntiAliasing = 0
        cdrNormalAntiAliasing = 1
    End Enum

    Public Enum cdrTriState
        cdrUndefined = -2
        cdrTrue = -1
        cdrFalse = 0
    End Enum

    Public Enum cdrTransparencyAppliedTo
        cdrApplyToFill = 0
        cdrApplyToOutline = 1
        cdrApplyToFillAndOutline = 2
    End Enum

    Public Enum cdrTraceType
        cdrTraceLineArt = 0
        cdrTraceLineDrawing = 1
        cdrTraceOutline = 2
    End Enum

    Public Enum cdrTextAlignOrigin
        cdrTextAlignBoundingBox = 0
        cdrTextAlignFirstBaseline = 1
        cdrTextAlignLastBaseline = 2
    End Enum

    Public Enum cdrSpiralType
        cdrSymmetricSpiral = 0
        cdrLogarithmicSpiral = 1
    End Enum

    Public Enum cdrImageType
        cdrBlackAndWhiteImage = 0
        cdr16ColorsImage = 1
        cdrGrayscaleImage = 2
        cdrPalettedImage = 3
        cdrRGBColorImage = 4
        cdrCMYKColorImage = 5
    End Enum

    Public Enum cdrImagePaletteType
        cdrPaletteUniform = 0
        cdrPaletteStandardVGA = 1
        cdrPaletteAdaptive = 2
        cdrPaletteOptimized = 3
    End Enum

    Public Enum cdrMergeMode
        ''' <summary>
        ''' Only the normal mode is declared here; CorelDRAW's cdrMergeMode has further blend modes.
        ''' </summary>
        cdrMergeNormal = 0
    End Enum

    Public Enum cdrFilter
        ''' <summary>
        ''' CorelDRAW's cdrFilter lists many import and export filters; this stub declares only the
        ''' bitmap one, so code naming any other filter constant does not compile against it.
        ''' </summary>
        cdrBMP = 769
    End Enum

    Public Enum cdrExportRange
        cdrAllPages = 0
        cdrCurrentPage = 1
        cdrSelection = 2
    End Enum

    Public Enum cdrDitherType
        cdrDitherNone = 0
        cdrDitherOrdered = 1
        cdrDitherErrorDiffusion = 2
    End Enum

    Public Enum cdrCompressionType
        ''' <summary>
        ''' Only the uncompressed member is declared, while CorelDRAW's enum also offers compressed
        ''' types.
        ''' </summary>
        cdrCompressionNone = 0
    End Enum

    Public Enum cdrColorType
        ''' <summary>
        ''' CorelDRAW's cdrColorType covers several colour models such as CMYK and HSB; only RGB is
        ''' declared here.
        ''' </summary>
        cdrColorRGB = 5
    End Enum

End Namespace
