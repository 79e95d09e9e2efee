' Stand-in for Excel 2010's Application, Global, Workbooks and Workbook: Excel itself is a host
' program that is not rebuilt. Workbooks.Open adds a workbook named after its file and Close/Quit
' remove it, so Count is true; Save writes nothing; the version is Excel 2010's, 14.0.
Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Inherits PropertyBag

        Private ReadOnly m_Workbooks As New Workbooks
        ' The Excel that was started last, which Global hands on.
        Friend Shared Current As Application

        Public Sub New()
            Current = Me
            SetItem("Version", "14.0")
            ' Hwnd is fixed at 0 here, whereas Excel reports the handle of its main window.
            SetItem("Hwnd", 0)
            SetItem("Visible", False)
        End Sub

        Public ReadOnly Property Application() As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Workbooks() As Workbooks
            Get
                Return m_Workbooks
            End Get
        End Property

        ' The workbook opened or activated last.
        Public ReadOnly Property ActiveWorkbook() As Workbook
            Get
                Return m_Workbooks.Active
            End Get
        End Property

        Public ReadOnly Property Worksheets(Optional ByVal Index As Object = Nothing) As Object
            Get
                If ActiveWorkbook Is Nothing Then Return GetItem("Worksheets", Index)
                Return ActiveWorkbook.Worksheets(Index)
            End Get
        End Property

        Public ReadOnly Property ActiveSheet() As Object
            Get
                ' With no workbook open, Excel gives Nothing. This stub instead returns the
                ' ActiveSheet value held in its own bag.
                If ActiveWorkbook Is Nothing Then Return Prop()
                Return ActiveWorkbook.ActiveSheet
            End Get
        End Property

        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Object
            Get
                Return ActiveSheet.Range(Cell1, Cell2)
            End Get
        End Property

        Public ReadOnly Property Windows(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return GetItem("Windows", Index)
            End Get
        End Property

        Public ReadOnly Property CommandBars(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return GetItem("CommandBars", Index)
            End Get
        End Property

        ''' <summary>
        ''' Quit does not end anything here. The object stays usable, its workbooks are dropped
        ''' without any save or prompt, and Visible turns False.
        ''' </summary>
        Public Sub Quit()
            m_Workbooks.Close()
            Visible = False
        End Sub

        Public Property Visible() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property WindowState() As Object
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

        Public Property Left() As Object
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

        Public Property Height() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public ReadOnly Property Hwnd() As Object
            Get
                Return Prop()
            End Get
        End Property

        Public ReadOnly Property Version() As Object
            Get
                Return Prop()
            End Get
        End Property

        Public Property UserName() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public ReadOnly Property _Default() As Object
            Get
                Return Prop()
            End Get
        End Property

        Public Property ScreenUpdating() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property CutCopyMode() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property DisplayFormulaBar() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property DisplayStatusBar() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property DisplayCommentIndicator() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property DisplayDocumentInformationPanel() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Calculation() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property CalculateBeforeSave() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property Iteration() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public Property MaxIterations() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        Public ReadOnly Property AutoRecover() As Object
            Get
                Return Prop()
            End Get
        End Property

        Public ReadOnly Property ErrorCheckingOptions() As Object
            Get
                Return Prop()
            End Get
        End Property

        Public ReadOnly Property ActiveWindow() As Object
            Get
                Return Prop()
            End Get
        End Property

        Public ReadOnly Property Selection() As Object
            Get
                Return Prop()
            End Get
        End Property
    End Class

    ' The upgrade's Global object: its Application is Excel's.
    Public Class [Global]
        Inherits PropertyBag

        Public ReadOnly Property Application() As Application
            Get
                ' This gives Nothing until some Application has been constructed. After that it
                ' gives whichever one was constructed last.
                Return Excel.Application.Current
            End Get
        End Property
    End Class

    Public Class Workbooks
        Inherits PropertyBag

        Private ReadOnly m_List As New List(Of Workbook)

        Friend ReadOnly Property Active() As Workbook
            Get
                Return m_List.LastOrDefault()
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return m_List.Count
            End Get
        End Property

        ' By position from 1, or by the workbook's name.
        Default Public ReadOnly Property Item(ByVal Index As Object) As Workbook
            Get
                If TypeOf Index Is String Then
                    Dim Book As Workbook = m_List.FirstOrDefault(Function(b) String.Equals(b.Name, Index, StringComparison.OrdinalIgnoreCase))
                    ' Excel reports a bad name as a COMException. Here it is an ArgumentException,
                    ' so a handler that catches only COMException will miss it.
                    If Book Is Nothing Then Throw New ArgumentException("Subscript out of range", NameOf(Index))
                    Return Book
                End If
                ' A position outside 1..Count raises List's ArgumentOutOfRangeException, not
                ' Excel's COMException.
                Return m_List(CInt(Index) - 1)
            End Get
        End Property

        Public Function Open(ByVal Filename As String, Optional ByVal UpdateLinks As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing,
                             Optional ByVal Format As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal WriteResPassword As Object = Nothing,
                             Optional ByVal IgnoreReadOnlyRecommended As Object = Nothing, Optional ByVal Origin As Object = Nothing, Optional ByVal Delimiter As Object = Nothing,
                             Optional ByVal Editable As Object = Nothing, Optional ByVal Notify As Object = Nothing, Optional ByVal Converter As Object = Nothing,
                             Optional ByVal AddToMru As Object = Nothing) As Workbook
            ' No file is read, so a missing path raises no error, unlike Excel. Every option after
            ' Filename is ignored.
            Return AddBook(Filename.Substring(Filename.LastIndexOfAny({"\"c, "/"c}) + 1), Filename)
        End Function

        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            ' Names come from the current count, not from a session counter as in Excel. If Book1
            ' is closed while Book2 is still open, the next Add is also named "Book2".
            Dim Name As String = "Book" & (m_List.Count + 1)
            Return AddBook(Name, Name)
        End Function

        Private Function AddBook(ByVal Name As String, ByVal FullName As String) As Workbook
            Dim Book As New Workbook With {.Owner = Me}
            Book.SetItem("Name", Name)
            Book.SetItem("FullName", FullName)
            m_List.Add(Book)
            Return Book
        End Function

        Public Sub Close()
            m_List.Clear()
        End Sub

        Friend Sub Remove(ByVal Book As Workbook)
            m_List.Remove(Book)
        End Sub

        Friend Sub Activate(ByVal Book As Workbook)
            If m_List.Remove(Book) Then m_List.Add(Book)
        End Sub
    End Class

    Public Class Workbook
        Inherits PropertyBag

        Friend Owner As Workbooks

        Public ReadOnly Property Name() As Object
            Get
                Return Prop()
            End Get
        End Property

        Public ReadOnly Property FullName() As Object
            Get
                Return Prop()
            End Get
        End Property

        Public ReadOnly Property Worksheets(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return GetItem("Worksheets", Index)
            End Get
        End Property

        Public ReadOnly Property BuiltinDocumentProperties(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return GetItem("BuiltinDocumentProperties", Index)
            End Get
        End Property

        Public ReadOnly Property CustomViews(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return GetItem("CustomViews", Index)
            End Get
        End Property

        Public ReadOnly Property Names(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return GetItem("Names", Index)
            End Get
        End Property

        Public ReadOnly Property Styles(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return GetItem("Styles", Index)
            End Get
        End Property

        Public ReadOnly Property Signatures() As Object
            Get
                Return Prop()
            End Get
        End Property

        Public ReadOnly Property Sheets(Optional ByVal Index As Object = Nothing) As Object
            Get
                Return Worksheets(Index)
            End Get
        End Property

        Public Property Saved() As Object
            Get
                Return Prop()
            End Get
            Set(ByVal Value As Object)
                SetProp(Value)
            End Set
        End Property

        ' The first sheet, unless another is set as active.
        Public ReadOnly Property ActiveSheet() As Object
            Get
                ' This always asks Worksheets for index 1. Excel instead follows the sheet that
                ' was activated last.
                Return Worksheets(1)
            End Get
        End Property

        Public Sub Activate()
            If Owner IsNot Nothing Then Owner.Activate(Me)
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing, Optional ByVal Filename As Object = Nothing, Optional ByVal RouteWorkbook As Object = Nothing)
            ' SaveChanges and Filename are ignored, and nothing is ever written, whereas Excel can
            ' save on close.
            If Owner IsNot Nothing Then Owner.Remove(Me)
        End Sub

        Public Sub Save()
            SetItem("Saved", True)
        End Sub
    End Class

End Namespace
