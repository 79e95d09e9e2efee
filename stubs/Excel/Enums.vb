' Stand-in for Excel 2010's object model: the enums that the program uses, with Excel's own values.
Namespace Microsoft.Office.Interop.Excel
    Public Enum XlBordersIndex
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
        xlInsideHorizontal = 12
    End Enum
    Public Enum XlCalculation
        xlCalculationAutomatic = -4105
        xlCalculationManual = -4135
    End Enum
    Public Enum XlChartType
        xlColumnClustered = 51
    End Enum
    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
    End Enum
    Public Enum XlCommentDisplayMode
        xlCommentIndicatorOnly = -1
    End Enum
    Public Enum XlConditionValueTypes
        xlConditionValueLowestValue = 1
        xlConditionValueHighestValue = 2
        xlConditionValuePercent = 3
        xlConditionValuePercentile = 5
        xlConditionValueAutomaticMin = 6
        xlConditionValueAutomaticMax = 7
    End Enum
    Public Enum XlDataBarFillType
        xlDataBarFillSolid = 0
        xlDataBarFillGradient = 1
    End Enum
    Public Enum XlFormatConditionOperator
        xlLess = 6
        xlGreaterEqual = 7
        xlLessEqual = 8
    End Enum
    Public Enum XlFormatConditionType
        xlCellValue = 1
        xlExpression = 2
        xlColorScale = 3
        xlDatabar = 4
        xlIconSets = 6
        xlAboveAverageCondition = 12
    End Enum
    Public Enum XlAboveBelow
        xlAboveAverage = 0
    End Enum
    Public Enum XlSortOn
        xlSortOnIcon = 3
    End Enum
    Public Enum XlSortOrder
        xlAscending = 1
    End Enum
    Public Enum XlHAlign
        xlHAlignGeneral = 1
        xlHAlignLeft = -4131
    End Enum
    Public Enum XlIconSet
        xl3TrafficLights1 = 4
    End Enum
    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum
    Public Enum XlLookAt
        xlWhole = 1
        xlPart = 2
    End Enum
    Public Enum XlPageOrientation
        xlLandscape = 2
    End Enum
    Public Enum XlSparkType
        xlSparkLine = 1
        xlSparkColumn = 2
        xlSparkColumnStacked100 = 3
    End Enum
    Public Enum XlThemeFont
        xlThemeFontMinor = 2
    End Enum
    Public Enum XlVAlign
        xlVAlignCenter = -4108
    End Enum
    Public Enum XlWindowState
        xlMaximized = -4137
        xlNormal = -4143
    End Enum
    Public Enum XlWindowView
        xlNormalView = 1
        xlPageBreakPreview = 2
        xlPageLayoutView = 3
    End Enum
    ''' <summary>
    ''' Excel's Constants enum has many more members. Only these three exist here, so code that
    ''' names any other will not build against this stub.
    ''' </summary>
    Public Enum Constants
        xlCenter = -4108
        xlNone = -4142
        xlRight = -4152
    End Enum
End Namespace

Namespace Microsoft.Office.Core
    Public Enum MsoTriState
        msoFalse = 0
        msoTrue = -1
    End Enum
    Public Enum MsoShapeType
        msoAutoShape = 1
        msoPicture = 13
        msoSmartArt = 24
    End Enum
    Public Enum MsoAutoShapeType
        msoShapeOval = 9
    End Enum
    Public Enum MsoPictureColorType
        msoPictureAutomatic = 1
    End Enum
    Public Enum MsoShadowStyle
        msoShadowStyleOuterShadow = 2
    End Enum
    Public Enum MsoShadowType
        msoShadowMixed = -2
    End Enum
End Namespace
