' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word): the enumerations the program names, with Word's numbers.

Namespace Microsoft.Office.Interop.Word

    Public Enum WdColorIndex
        wdByAuthor = -1
        wdAuto = 0
        wdNoHighlight = 0
        wdBlack = 1
        wdBlue = 2
        wdTurquoise = 3
        wdBrightGreen = 4
        wdPink = 5
        wdRed = 6
        wdYellow = 7
        wdWhite = 8
        wdDarkBlue = 9
        wdTeal = 10
        wdGreen = 11
        wdViolet = 12
        wdDarkRed = 13
        wdDarkYellow = 14
        wdGray50 = 15
        wdGray25 = 16
    End Enum

    Public Enum WdColor
        wdColorAutomatic = -16777216
        wdColorBlack = 0
        wdColorWhite = 16777215
        wdColorRed = 255
        wdColorBrightGreen = 65280
        wdColorBlue = 16711680
        wdColorYellow = 65535
        wdColorGray25 = 12632256
        wdColorGray50 = 8421504
    End Enum

    Public Enum WdOutlineLevel
        wdOutlineLevel1 = 1
        wdOutlineLevel2 = 2
        wdOutlineLevel3 = 3
        wdOutlineLevel4 = 4
        wdOutlineLevel5 = 5
        wdOutlineLevel6 = 6
        wdOutlineLevel7 = 7
        wdOutlineLevel8 = 8
        wdOutlineLevel9 = 9
        wdOutlineLevelBodyText = 10
    End Enum

    Public Enum WdParagraphAlignment
        wdAlignParagraphLeft = 0
        wdAlignParagraphCenter = 1
        wdAlignParagraphRight = 2
        wdAlignParagraphJustify = 3
        wdAlignParagraphDistribute = 4
        wdAlignParagraphJustifyMed = 5
        wdAlignParagraphJustifyHi = 7
        wdAlignParagraphJustifyLow = 8
        wdAlignParagraphThaiJustify = 9
    End Enum

    Public Enum WdBaselineAlignment
        wdBaselineAlignTop = 0
        wdBaselineAlignCenter = 1
        wdBaselineAlignBaseline = 2
        wdBaselineAlignFarEast50 = 3
        wdBaselineAlignAuto = 4
    End Enum

    Public Enum WdLineSpacing
        wdLineSpaceSingle = 0
        wdLineSpace1pt5 = 1
        wdLineSpaceDouble = 2
        wdLineSpaceAtLeast = 3
        wdLineSpaceExactly = 4
        wdLineSpaceMultiple = 5
    End Enum

    Public Enum WdTabAlignment
        wdAlignTabLeft = 0
        wdAlignTabCenter = 1
        wdAlignTabRight = 2
        wdAlignTabDecimal = 3
        wdAlignTabBar = 4
        wdAlignTabList = 6
    End Enum

    Public Enum WdTabLeader
        wdTabLeaderSpaces = 0
        wdTabLeaderDots = 1
        wdTabLeaderDashes = 2
        wdTabLeaderLines = 3
        wdTabLeaderHeavy = 4
        wdTabLeaderMiddleDot = 5
    End Enum

    Public Enum WdInformation
        wdActiveEndAdjustedPageNumber = 1
        wdActiveEndSectionNumber = 2
        wdActiveEndPageNumber = 3
        wdNumberOfPagesInDocument = 4
        wdHorizontalPositionRelativeToPage = 5
        wdVerticalPositionRelativeToPage = 6
        wdHorizontalPositionRelativeToTextBoundary = 7
        wdVerticalPositionRelativeToTextBoundary = 8
        wdFirstCharacterColumnNumber = 9
        wdFirstCharacterLineNumber = 10
        wdFrameIsSelected = 11
        wdWithInTable = 12
        wdStartOfRangeRowNumber = 13
        wdEndOfRangeRowNumber = 14
        wdMaximumNumberOfRows = 15
        wdStartOfRangeColumnNumber = 16
        wdEndOfRangeColumnNumber = 17
        wdMaximumNumberOfColumns = 18
        wdZoomPercentage = 19
        wdSelectionMode = 20
        wdCapsLock = 21
        wdNumLock = 22
        wdOverType = 23
        wdRevisionMarking = 24
        wdInFootnoteEndnotePane = 25
        wdInCommentPane = 26
        wdInHeaderFooter = 28
        wdAtEndOfRowMarker = 31
        wdReferenceOfType = 32
        wdHeaderFooterType = 33
        wdInMasterDocument = 34
        wdInFootnote = 35
        wdInEndnote = 36
        wdInWordMail = 37
        wdInClipboard = 38
    End Enum

    Public Enum WdUnits
        wdCharacter = 1
        wdWord = 2
        wdSentence = 3
        wdParagraph = 4
        wdLine = 5
        wdStory = 6
        wdScreen = 7
        wdSection = 8
        wdColumn = 9
        wdRow = 10
        wdWindow = 11
        wdCell = 12
        wdCharacterFormatting = 13
        wdParagraphFormatting = 14
        wdTable = 15
        wdItem = 16
    End Enum

    Public Enum WdMovementType
        wdMove = 0
        wdExtend = 1
    End Enum

    Public Enum WdCollapseDirection
        wdCollapseEnd = 0
        wdCollapseStart = 1
    End Enum

    Public Enum WdConstants
        wdUndefined = 9999999
        wdToggle = 9999998
        wdForward = 1073741823
        wdBackward = -1073741823
        wdAutoPosition = 0
        wdFirst = 1
        wdCreatorCode = 1297307460
    End Enum

    Public Enum WdUnderline
        wdUnderlineNone = 0
        wdUnderlineSingle = 1
        wdUnderlineWords = 2
        wdUnderlineDouble = 3
        wdUnderlineDotted = 4
        wdUnderlineThick = 6
        wdUnderlineDash = 7
        wdUnderlineDotDash = 9
        wdUnderlineDotDotDash = 10
        wdUnderlineWavy = 11
    End Enum

    Public Enum WdAnimation
        wdAnimationNone = 0
        wdAnimationLasVegasLights = 1
        wdAnimationBlinkingBackground = 2
        wdAnimationSparkleText = 3
        wdAnimationMarchingBlackAnts = 4
        wdAnimationMarchingRedAnts = 5
        wdAnimationShimmer = 6
    End Enum

    Public Enum WdEmphasisMark
        wdEmphasisMarkNone = 0
        wdEmphasisMarkOverSolidCircle = 1
        wdEmphasisMarkOverComma = 2
        wdEmphasisMarkOverWhiteCircle = 3
        wdEmphasisMarkUnderSolidCircle = 4
    End Enum

    Public Enum WdLineStyle
        wdLineStyleNone = 0
        wdLineStyleSingle = 1
        wdLineStyleDot = 2
        wdLineStyleDashSmallGap = 3
        wdLineStyleDashLargeGap = 4
        wdLineStyleDashDot = 5
        wdLineStyleDashDotDot = 6
        wdLineStyleDouble = 7
        wdLineStyleTriple = 8
        wdLineStyleThinThickSmallGap = 9
        wdLineStyleThickThinSmallGap = 10
        wdLineStyleThinThickThinSmallGap = 11
        wdLineStyleThinThickMedGap = 12
        wdLineStyleThickThinMedGap = 13
        wdLineStyleThinThickThinMedGap = 14
        wdLineStyleThinThickLargeGap = 15
        wdLineStyleThickThinLargeGap = 16
        wdLineStyleThinThickThinLargeGap = 17
        wdLineStyleSingleWavy = 18
        wdLineStyleDoubleWavy = 19
        wdLineStyleDashDotStroked = 20
        wdLineStyleEmboss3D = 21
        wdLineStyleEngrave3D = 22
        wdLineStyleOutset = 23
        wdLineStyleInset = 24
    End Enum

    Public Enum WdLineWidth
        wdLineWidth025pt = 2
        wdLineWidth050pt = 4
        wdLineWidth075pt = 6
        wdLineWidth100pt = 8
        wdLineWidth150pt = 12
        wdLineWidth225pt = 18
        wdLineWidth300pt = 24
        wdLineWidth450pt = 36
        wdLineWidth600pt = 48
    End Enum

    Public Enum WdBorderType
        wdBorderTop = -1
        wdBorderLeft = -2
        wdBorderBottom = -3
        wdBorderRight = -4
        wdBorderHorizontal = -5
        wdBorderVertical = -6
        wdBorderDiagonalDown = -7
        wdBorderDiagonalUp = -8
    End Enum

    Public Enum WdTextureIndex
        wdTextureNone = 0
    End Enum

    Public Enum WdFindWrap
        wdFindStop = 0
        wdFindContinue = 1
        wdFindAsk = 2
    End Enum

    Public Enum WdReplace
        wdReplaceNone = 0
        wdReplaceOne = 1
        wdReplaceAll = 2
    End Enum

    Public Enum WdStoryType
        wdMainTextStory = 1
        wdFootnotesStory = 2
        wdEndnotesStory = 3
        wdCommentsStory = 4
        wdTextFrameStory = 5
        wdEvenPagesHeaderStory = 6
        wdPrimaryHeaderStory = 7
        wdEvenPagesFooterStory = 8
        wdPrimaryFooterStory = 9
        wdFirstPageHeaderStory = 10
        wdFirstPageFooterStory = 11
    End Enum

    Public Enum WdStatistic
        wdStatisticWords = 0
        wdStatisticLines = 1
        wdStatisticPages = 2
        wdStatisticCharacters = 3
        wdStatisticParagraphs = 4
        wdStatisticCharactersWithSpaces = 5
        wdStatisticFarEastCharacters = 6
    End Enum

    Public Enum WdFieldType
        wdFieldEmpty = -1
        wdFieldRef = 3
        wdFieldIndexEntry = 4
        wdFieldFootnoteRef = 5
        wdFieldSet = 6
        wdFieldIf = 7
        wdFieldIndex = 8
        wdFieldTOCEntry = 9
        wdFieldStyleRef = 10
        wdFieldRefDoc = 11
        wdFieldSequence = 12
        wdFieldTOC = 13
        wdFieldInfo = 14
        wdFieldTitle = 15
        wdFieldSubject = 16
        wdFieldAuthor = 17
        wdFieldKeyWord = 18
        wdFieldComments = 19
        wdFieldLastSavedBy = 20
        wdFieldCreateDate = 21
        wdFieldSaveDate = 22
        wdFieldPrintDate = 23
        wdFieldRevisionNum = 24
        wdFieldEditTime = 25
        wdFieldNumPages = 26
        wdFieldNumWords = 27
        wdFieldNumChars = 28
        wdFieldFileName = 29
        wdFieldTemplate = 30
        wdFieldDate = 31
        wdFieldTime = 32
        wdFieldPage = 33
        wdFieldExpression = 34
        wdFieldQuote = 35
        wdFieldInclude = 36
        wdFieldPageRef = 37
        wdFieldAsk = 38
        wdFieldFillIn = 39
        wdFieldData = 40
        wdFieldNext = 41
        wdFieldNextIf = 42
        wdFieldSkipIf = 43
        wdFieldMergeRec = 44
        wdFieldDDE = 45
        wdFieldDDEAuto = 46
        wdFieldGlossary = 47
        wdFieldPrint = 48
        wdFieldFormula = 49
        wdFieldGoToButton = 50
        wdFieldMacroButton = 51
        wdFieldAutoNumOutline = 52
        wdFieldAutoNumLegal = 53
        wdFieldAutoNum = 54
        wdFieldImport = 55
        wdFieldLink = 56
        wdFieldSymbol = 57
        wdFieldEmbed = 58
        wdFieldMergeField = 59
        wdFieldUserName = 60
        wdFieldUserInitials = 61
        wdFieldUserAddress = 62
        wdFieldBarCode = 63
        wdFieldDocVariable = 64
        wdFieldSection = 65
        wdFieldSectionPages = 66
        wdFieldIncludePicture = 67
        wdFieldIncludeText = 68
        wdFieldFileSize = 69
        wdFieldFormTextInput = 70
        wdFieldFormCheckBox = 71
        wdFieldNoteRef = 72
        wdFieldTOA = 73
        wdFieldTOAEntry = 74
        wdFieldMergeSeq = 75
        wdFieldPrivate = 77
        wdFieldDatabase = 78
        wdFieldAutoText = 79
        wdFieldCompare = 80
        wdFieldAddin = 81
        wdFieldSubscriber = 82
        wdFieldFormDropDown = 83
        wdFieldAdvance = 84
        wdFieldDocProperty = 85
        wdFieldOCX = 87
        wdFieldHyperlink = 88
        wdFieldAutoTextList = 89
        wdFieldListNum = 90
        wdFieldHTMLActiveX = 91
    End Enum

    Public Enum WdBreakType
        wdSectionBreakNextPage = 2
        wdSectionBreakContinuous = 3
        wdSectionBreakEvenPage = 4
        wdSectionBreakOddPage = 5
        wdLineBreak = 6
        wdPageBreak = 7
        wdColumnBreak = 8
        wdLineBreakClearLeft = 9
        wdLineBreakClearRight = 10
        wdTextWrappingBreak = 11
    End Enum

    Public Enum WdSectionStart
        wdSectionContinuous = 0
        wdSectionNewColumn = 1
        wdSectionNewPage = 2
        wdSectionEvenPage = 3
        wdSectionOddPage = 4
    End Enum

    Public Enum WdOrientation
        wdOrientPortrait = 0
        wdOrientLandscape = 1
    End Enum

    Public Enum WdHeaderFooterIndex
        wdHeaderFooterPrimary = 1
        wdHeaderFooterFirstPage = 2
        wdHeaderFooterEvenPages = 3
    End Enum

    Public Enum WdSaveOptions
        wdDoNotSaveChanges = 0
        wdSaveChanges = -1
        wdPromptToSaveChanges = -2
    End Enum

    Public Enum WdSaveFormat
        wdFormatDocument = 0
        wdFormatTemplate = 1
        wdFormatText = 2
        wdFormatRTF = 6
        wdFormatHTML = 8
        wdFormatXMLDocument = 12
        wdFormatDocumentDefault = 16
        wdFormatPDF = 17
    End Enum

    Public Enum WdExportFormat
        wdExportFormatPDF = 17
        wdExportFormatXPS = 18
    End Enum

    Public Enum WdSelectionType
        wdNoSelection = 0
        wdSelectionIP = 1
        wdSelectionNormal = 2
        wdSelectionFrame = 3
        wdSelectionColumn = 4
        wdSelectionRow = 5
        wdSelectionBlock = 6
        wdSelectionInlineShape = 7
        wdSelectionShape = 8
    End Enum

    Public Enum WdWindowState
        wdWindowStateNormal = 0
        wdWindowStateMaximize = 1
        wdWindowStateMinimize = 2
    End Enum

    Public Enum WdViewType
        wdNormalView = 1
        wdOutlineView = 2
        wdPrintView = 3
        wdPrintPreview = 4
        wdMasterView = 5
        wdWebView = 6
        wdReadingView = 7
    End Enum

    Public Enum WdAlertLevel
        wdAlertsNone = 0
        wdAlertsAll = -1
        wdAlertsMessageBox = -2
    End Enum

    Public Enum WdTristate
        wdTrue = -1
        wdFalse = 0
        wdToggle = 9999998
        wdUndefined = 9999999
    End Enum

    Public Enum WdCellVerticalAlignment
        wdCellAlignVerticalTop = 0
        wdCellAlignVerticalCenter = 1
        wdCellAlignVerticalBottom = 3
    End Enum

    Public Enum WdRowAlignment
        wdAlignRowLeft = 0
        wdAlignRowCenter = 1
        wdAlignRowRight = 2
    End Enum

    Public Enum WdAutoFitBehavior
        wdAutoFitFixed = 0
        wdAutoFitContent = 1
        wdAutoFitWindow = 2
    End Enum

    Public Enum WdDefaultTableBehavior
        wdWord8TableBehavior = 0
        wdWord9TableBehavior = 1
    End Enum

    Public Enum WdInlineShapeType
        wdInlineShapeEmbeddedOLEObject = 1
        wdInlineShapeLinkedOLEObject = 2
        wdInlineShapePicture = 3
        wdInlineShapeLinkedPicture = 4
        wdInlineShapeOLEControlObject = 5
        wdInlineShapeHorizontalLine = 6
        wdInlineShapePictureHorizontalLine = 7
        wdInlineShapeLinkedPictureHorizontalLine = 8
        wdInlineShapePictureBullet = 9
        wdInlineShapeScriptAnchor = 10
        wdInlineShapeOWSAnchor = 11
        wdInlineShapeChart = 12
        wdInlineShapeDiagram = 13
        wdInlineShapeLockedCanvas = 14
        wdInlineShapeSmartArt = 15
    End Enum

    Public Enum WdWrapType
        wdWrapSquare = 0
        wdWrapTight = 1
        wdWrapThrough = 2
        wdWrapNone = 3
        wdWrapInline = 7
        wdWrapTopBottom = 4
        wdWrapBehind = 5
        wdWrapFront = 3
    End Enum

    Public Enum WdRevisionType
        wdNoRevision = 0
        wdRevisionInsert = 1
        wdRevisionDelete = 2
        wdRevisionProperty = 3
        wdRevisionParagraphNumber = 4
        wdRevisionDisplayField = 5
        wdRevisionReconcile = 6
        wdRevisionConflict = 7
        wdRevisionStyle = 8
        wdRevisionReplace = 9
    End Enum

    Public Enum WdBrowseTarget
        wdBrowsePage = 1
        wdBrowseSection = 2
        wdBrowseComment = 3
        wdBrowseFootnote = 4
        wdBrowseEndnote = 5
        wdBrowseField = 6
        wdBrowseTable = 7
        wdBrowseGraphic = 8
        wdBrowseHeading = 9
        wdBrowseEdit = 10
        wdBrowseFind = 11
        wdBrowseGoTo = 12
    End Enum

    Public Enum WdGoToItem
        wdGoToBookmark = -1
        wdGoToSection = 0
        wdGoToPage = 1
        wdGoToTable = 2
        wdGoToLine = 3
        wdGoToFootnote = 4
        wdGoToEndnote = 5
        wdGoToComment = 6
        wdGoToField = 7
        wdGoToGraphic = 8
        wdGoToObject = 9
        wdGoToEquation = 10
        wdGoToHeading = 11
        wdGoToPercent = 12
        wdGoToSpellingError = 13
        wdGoToGrammaticalError = 14
        wdGoToProofreadingError = 15
    End Enum

    Public Enum WdGoToDirection
        wdGoToAbsolute = 1
        wdGoToFirst = 1
        wdGoToNext = 2
        wdGoToRelative = 2
        wdGoToPrevious = 3
        wdGoToLast = -1
    End Enum

    Public Enum WdWordDialog
        wdDialogFileSummaryInfo = 86
        wdDialogEditReplace = 117
        wdDialogToolsProtectDocument = 503
    End Enum

    Public Enum WdProtectionType
        wdNoProtection = -1
        wdAllowOnlyRevisions = 0
        wdAllowOnlyComments = 1
        wdAllowOnlyFormFields = 2
        wdAllowOnlyReading = 3
    End Enum

    Public Enum WdBuiltinStyle
        wdStyleNormal = -1
        wdStyleHeading1 = -2
        wdStyleHeading2 = -3
        wdStyleHeading3 = -4
        wdStyleHeading4 = -5
        wdStyleHeading5 = -6
        wdStyleHeading6 = -7
        wdStyleHeading7 = -8
        wdStyleHeading8 = -9
        wdStyleHeading9 = -10
    End Enum

    Public Enum WdStyleType
        wdStyleTypeParagraph = 1
        wdStyleTypeCharacter = 2
        wdStyleTypeTable = 3
        wdStyleTypeList = 4
    End Enum

    Public Enum WdListType
        wdListNoNumbering = 0
        wdListListNumOnly = 1
        wdListBullet = 2
        wdListSimpleNumbering = 3
        wdListOutlineNumbering = 4
        wdListMixedNumbering = 5
        wdListPictureBullet = 6
    End Enum

    Public Enum WdNewDocumentType
        wdNewBlankDocument = 0
    End Enum

    Public Enum WdEnclosureType
        wdEnclosureCircle = 0
        wdEnclosureSquare = 1
        wdEnclosureTriangle = 2
        wdEnclosureDiamond = 3
    End Enum

    Public Enum WdEncloseStyle
        wdEncloseStyleNone = 0
        wdEncloseStyleSmall = 1
        wdEncloseStyleLarge = 2
    End Enum

    Public Enum WdTextOrientation
        wdTextOrientationHorizontal = 0
        wdTextOrientationVerticalFarEast = 1
        wdTextOrientationUpward = 2
        wdTextOrientationDownward = 3
        wdTextOrientationHorizontalRotatedFarEast = 4
        wdTextOrientationVertical = 5
    End Enum

    Public Enum WdRecoveryType
        wdPasteDefault = 0
        wdFormatOriginalFormatting = 16
        wdFormatSurroundingFormattingWithEmphasis = 20
        wdFormatPlainText = 22
    End Enum

    Public Enum WdRevisionsView
        wdRevisionsViewFinal = 0
        wdRevisionsViewOriginal = 1
    End Enum

    Public Enum WdPrintOutRange
        wdPrintAllDocument = 0
        wdPrintSelection = 1
        wdPrintCurrentPage = 2
        wdPrintFromTo = 3
        wdPrintRangeOfPages = 4
    End Enum

    Public Enum WdPrintOutPages
        wdPrintAllPages = 0
        wdPrintOddPagesOnly = 1
        wdPrintEvenPagesOnly = 2
    End Enum

    Public Enum WdPrintOutItem
        wdPrintDocumentContent = 0
    End Enum

    Public Enum WdSpecialPane
        wdPaneNone = 0
    End Enum

    Public Enum WdEditorType
        wdEditorEveryone = -1
        wdEditorOwners = -4
        wdEditorEditors = -5
        wdEditorCurrent = -6
    End Enum

    Public Enum WdPageNumberAlignment
        wdAlignPageNumberLeft = 0
        wdAlignPageNumberCenter = 1
        wdAlignPageNumberRight = 2
        wdAlignPageNumberInside = 3
        wdAlignPageNumberOutside = 4
    End Enum

    Public Enum WdPageNumberStyle
        wdPageNumberStyleArabic = 0
        wdPageNumberStyleUppercaseRoman = 1
        wdPageNumberStyleLowercaseRoman = 2
        wdPageNumberStyleUppercaseLetter = 3
        wdPageNumberStyleLowercaseLetter = 4
    End Enum

End Namespace
