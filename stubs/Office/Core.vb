' Stand-in for the Office core library (Microsoft.Office.Core): the enumerations the program names, with Office's numbers.

Namespace Microsoft.Office.Core

    Public Enum MsoTriState
        msoTrue = -1
        msoFalse = 0
        msoCTrue = 1
        msoTriStateToggle = -3
        msoTriStateMixed = -2
    End Enum

    Public Enum MsoShapeType
        msoShapeTypeMixed = -2
        msoAutoShape = 1
        msoCallout = 2
        msoChart = 3
        msoComment = 4
        msoFreeform = 5
        msoGroup = 6
        msoEmbeddedOLEObject = 7
        msoFormControl = 8
        msoLine = 9
        msoLinkedOLEObject = 10
        msoLinkedPicture = 11
        msoOLEControlObject = 12
        msoPicture = 13
        msoPlaceholder = 14
        msoTextEffect = 15
        msoMedia = 16
        msoTextBox = 17
        msoScriptAnchor = 18
        msoTable = 19
        msoCanvas = 20
        msoDiagram = 21
        msoInk = 22
        msoInkComment = 23
        msoSmartArt = 24
    End Enum

    Public Enum MsoAutoShapeType
        msoShapeMixed = -2
        msoShapeRectangle = 1
        msoShapeParallelogram = 2
        msoShapeTrapezoid = 3
        msoShapeDiamond = 4
        msoShapeRoundedRectangle = 5
        msoShapeOctagon = 6
        msoShapeIsoscelesTriangle = 7
        msoShapeRightTriangle = 8
        msoShapeOval = 9
        msoShapeHexagon = 10
        msoShapeCross = 11
        msoShapeRegularPentagon = 12
        msoShapeCan = 13
        msoShapeCube = 14
        msoShapeBevel = 15
        msoShapeFoldedCorner = 16
        msoShapeSmileyFace = 17
        msoShapeDonut = 18
        msoShapeNoSymbol = 19
        msoShapeBlockArc = 20
        msoShapeHeart = 21
        msoShapeLightningBolt = 22
        msoShapeSun = 23
        msoShapeMoon = 24
        msoShapeArc = 25
    End Enum

    Public Enum MsoArrowheadStyle
        msoArrowheadStyleMixed = -2
        msoArrowheadNone = 1
        msoArrowheadTriangle = 2
        msoArrowheadOpen = 3
        msoArrowheadStealth = 4
        msoArrowheadDiamond = 5
        msoArrowheadOval = 6
    End Enum

    Public Enum MsoLineDashStyle
        msoLineDashStyleMixed = -2
        msoLineSolid = 1
        msoLineSquareDot = 2
        msoLineRoundDot = 3
        msoLineDash = 4
        msoLineDashDot = 5
        msoLineDashDotDot = 6
        msoLineLongDash = 7
        msoLineLongDashDot = 8
    End Enum

    Public Enum MsoControlType
        msoControlButton = 1
        msoControlPopup = 10
    End Enum

End Namespace
