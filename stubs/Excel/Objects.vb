' Stand-in for Excel 2010's object model: the classes that the program holds in typed variables,
' with the members it reaches through them. Their values live in the property bag.
Namespace Microsoft.Office.Interop.Excel
    Public Class Worksheet
        Inherits PropertyBag

        Public ReadOnly Property Cells(Optional ByVal RowIndex As Object = Nothing, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                Return GetItem("Cells", RowIndex, ColumnIndex)
            End Get
        End Property

        Public ReadOnly Property Columns(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return GetItem("Columns", Index)
            End Get
        End Property

        Public ReadOnly Property Comments(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return GetItem("Comments", Index)
            End Get
        End Property

        Public ReadOnly Property Hyperlinks(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return GetItem("Hyperlinks", Index)
            End Get
        End Property

        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Object
            Get
                Return GetItem("Range", Cell1, Cell2)
            End Get
        End Property

        Public ReadOnly Property Rows(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return GetItem("Rows", Index)
            End Get
        End Property

        ''' <summary>
        ''' Excel's Worksheet.Tab is read-only and returns a Tab object. This stub also accepts a
        ''' value assigned to it.
        ''' </summary>
        Public Property Tab() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property
    End Class

    Public Class Range
        Inherits PropertyBag

        Public ReadOnly Property Borders(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return GetItem("Borders", Index)
            End Get
        End Property

        ''' <summary>
        ''' Range.Column and Range.Row are read-only in Excel. Here both also have setters.
        ''' </summary>
        Public Property Column() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        ''' <summary>
        ''' In Excel, Range.Comment is read-only and a comment is added with AddComment. This stub
        ''' lets it be assigned.
        ''' </summary>
        Public Property Comment() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        ''' <summary>
        ''' Range.Font and Range.Interior are read-only object properties in Excel. Here both can be
        ''' assigned.
        ''' </summary>
        Public Property Font() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Formula() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property HorizontalAlignment() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Interior() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property MergeCells() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Row() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        ''' <summary>
        ''' Range.Text is read-only in Excel. This stub allows it to be set.
        ''' </summary>
        Public Property Text() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property VerticalAlignment() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property
    End Class

    Public Class Font
        Inherits PropertyBag

        Public Property Bold() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Color() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Italic() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Size() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Underline() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property
    End Class

    Public Class PageSetup
        Inherits PropertyBag

        Public Property BottomMargin() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property CenterHorizontally() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property CenterVertically() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property FooterMargin() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property HeaderMargin() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property LeftMargin() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property OddAndEvenPagesHeaderFooter() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Orientation() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public ReadOnly Property Pages(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return GetItem("Pages", Index)
            End Get
        End Property

        Public Property PrintTitleColumns() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property PrintTitleRows() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property RightHeader() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property RightMargin() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property TopMargin() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property
    End Class

    Public Class PictureFormat
        Inherits PropertyBag

        Public Property Brightness() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property ColorType() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Contrast() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property
    End Class

    Public Class Chart
        Inherits PropertyBag

        Public Property ChartStyle() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property ChartType() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property PlotBy() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public ReadOnly Property SeriesCollection(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return GetItem("SeriesCollection", Index)
            End Get
        End Property
    End Class

    Public Class Borders
        Inherits PropertyBag

        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                Return GetDefault({Index})
            End Get
        End Property
    End Class

    Public Class Validation
        Inherits PropertyBag

        ''' <summary>
        ''' In Excel, Formula1, Formula2, Operator and Type of a Validation are read-only and are
        ''' set through Add or Modify. Here each has a setter.
        ''' </summary>
        Public Property Formula1() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Formula2() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property [Operator]() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Type() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property
    End Class

    Public Class Window
        Inherits PropertyBag

        Public Property FreezePanes() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public ReadOnly Property Panes(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return GetItem("Panes", Index)
            End Get
        End Property

        Public Property Split() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property SplitColumn() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property SplitRow() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property
    End Class

    Public Class Styles
        Inherits PropertyBag

        Public ReadOnly Property Count() As Object
            Get
                Return Prop()
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                Return GetDefault({Index})
            End Get
        End Property
    End Class

    Public Class Style
        Inherits PropertyBag
    End Class

    Public Class Shape
        Inherits PropertyBag

        ''' <summary>
        ''' Shape.Fill, PictureFormat, TextFrame2, Type, HorizontalFlip and VerticalFlip are
        ''' read-only in Excel, and flipping goes through the Flip method. This stub lets all of
        ''' them be assigned.
        ''' </summary>
        Public Property Fill() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Height() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property HorizontalFlip() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Left() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Name() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property PictureFormat() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Rotation() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property TextFrame2() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Top() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Type() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property VerticalFlip() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Width() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property
    End Class

    Public Class SparklineGroup
        Inherits PropertyBag

        Public Property Count() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Points() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property SeriesColor() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property SourceData() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Type() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property
    End Class

    Public Class Name
        Inherits PropertyBag

        ' A name variable that starts out as "" holds no name yet.
        Public Shared Narrowing Operator CType(ByVal Value As String) As Name
            ' Every string, not only an empty one, converts to Nothing here. Excel's Name type has
            ' no conversion from String, so the same assignment fails at run time against the real
            ' interop.
            Return Nothing
        End Operator

        Public Property Name() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property RefersTo() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property RefersToRange() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property
    End Class

    Public Class FormatCondition
        Inherits PropertyBag

        ''' <summary>
        ''' In Excel, a FormatCondition's Font, Interior, Formula1, Operator and Type are all
        ''' read-only, and the condition is changed through Modify. Here each one has a setter.
        ''' </summary>
        Public Property Font() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Formula1() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Interior() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property [Operator]() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Type() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property
    End Class

    Public Class Filter
        Inherits PropertyBag

        ''' <summary>
        ''' Excel's Filter properties are read-only, and filters are applied through AutoFilter.
        ''' This stub lets Criteria1, On and Operator be assigned.
        ''' </summary>
        Public Property Criteria1() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property [On]() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property [Operator]() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property
    End Class

End Namespace
