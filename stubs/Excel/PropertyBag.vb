' Stand-in for Excel 2010's object model, which only Excel itself can serve. A plain property bag:
' every value that is set is kept and given back; a member read that was never set gives a child
' bag (the same one for the same arguments), so chains such as .Range("B33").Font.Bold can be set
' by one caller and read by another. Members that the program reaches through typed variables are
' declared on the classes beside this one and keep their values in the same bag.
Imports System.Dynamic
Imports System.Runtime.CompilerServices

Namespace Microsoft.Office.Interop.Excel

    Public Class PropertyBag
        Inherits DynamicObject
        Implements IEnumerable

        Private ReadOnly m_Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly m_Items As New List(Of Object)
        ' The member name this bag was read under; a collection gives its items the type below.
        Friend Kind As String = ""

        ' Members whose arguments pick cells rather than an item of a collection.
        Private Shared ReadOnly AddressMembers As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"Range", "Cells", "Columns", "Rows", "Find", "FindNext"}

        ' The class of a child read under a member name.
        Private Shared ReadOnly MemberTypes As New Dictionary(Of String, Type)(StringComparer.OrdinalIgnoreCase) From {
            {"Range", GetType(Range)}, {"Cells", GetType(Range)}, {"Columns", GetType(Range)}, {"Rows", GetType(Range)},
            {"EntireColumn", GetType(Range)}, {"EntireRow", GetType(Range)}, {"RefersToRange", GetType(Range)},
            {"Find", GetType(Range)}, {"FindNext", GetType(Range)},
            {"Font", GetType(Font)}, {"PageSetup", GetType(PageSetup)}, {"PictureFormat", GetType(PictureFormat)},
            {"Chart", GetType(Chart)}, {"Borders", GetType(Borders)}, {"Validation", GetType(Validation)},
            {"ActiveWindow", GetType(Window)}, {"ActiveSheet", GetType(Worksheet)}, {"Styles", GetType(Styles)}}

        ' The class of an item read from a collection with an index or a name.
        Private Shared ReadOnly ItemTypes As New Dictionary(Of String, Type)(StringComparer.OrdinalIgnoreCase) From {
            {"Worksheets", GetType(Worksheet)}, {"Sheets", GetType(Worksheet)}, {"Windows", GetType(Window)},
            {"Shapes", GetType(Shape)}, {"SparklineGroups", GetType(SparklineGroup)}, {"Names", GetType(Name)},
            {"FormatConditions", GetType(FormatCondition)}, {"Filters", GetType(Filter)}, {"Styles", GetType(Style)},
            {"Workbooks", GetType(Workbook)}}

        Private Shared Function KeyOf(ByVal Name As String, ByVal Args() As Object) As String
            If Args Is Nothing OrElse Args.Length = 0 Then Return Name
            Return Name & "(" & String.Join(",", Args.Select(Function(a) If(a Is Nothing, "", a.ToString()))) & ")"
        End Function

        ' Reads a member: what was set under that name and those arguments, else a child bag.
        Public Function GetItem(ByVal Name As String, ByVal ParamArray Args() As Object) As Object
            Args = Args.Where(Function(a) a IsNot Nothing AndAlso Not TypeOf a Is System.Reflection.Missing).ToArray()
            If Name = "" OrElse String.Equals(Name, "Item", StringComparison.OrdinalIgnoreCase) Then Return GetDefault(Args)
            ' Read with arguments, a member other than a cell address is an item of a collection.
            If Args.Length > 0 AndAlso Not AddressMembers.Contains(Name) Then Return DirectCast(GetItem(Name), PropertyBag).GetDefault(Args)
            Dim Key As String = KeyOf(Name, Args)
            Dim Value As Object = Nothing
            If m_Values.TryGetValue(Key, Value) Then Return Value
            ' A collection that was never given a count counts the items read from it.
            If Args.Length = 0 AndAlso String.Equals(Name, "Count", StringComparison.OrdinalIgnoreCase) Then Return m_Items.Count
            Dim ChildType As Type = Nothing
            If Not MemberTypes.TryGetValue(Name, ChildType) Then ChildType = GetType(PropertyBag)
            Value = NewChild(ChildType, Name)
            m_Values(Key) = Value
            Return Value
        End Function

        Public Sub SetItem(ByVal Name As String, ByVal Value As Object, ByVal ParamArray Args() As Object)
            m_Values(KeyOf(Name, Args)) = Value
        End Sub

        ' The item of this collection under an index or a name.
        Public Function GetDefault(ByVal Args() As Object) As Object
            Dim Key As String = KeyOf("", Args)
            Dim Value As Object = Nothing
            ' A collection given a count has no item past it; Excel raises an error for one.
            Dim Count As Object = Nothing
            If Args.Length = 1 AndAlso Not TypeOf Args(0) Is String AndAlso m_Values.TryGetValue("Count", Count) AndAlso CInt(Args(0)) > CInt(Count) Then Throw New ArgumentException("Invalid procedure call or argument")
            If m_Values.TryGetValue(Key, Value) Then Return Value
            Dim ChildType As Type = Nothing
            If Not ItemTypes.TryGetValue(Kind, ChildType) Then ChildType = GetType(PropertyBag)
            Value = NewChild(ChildType, "")
            m_Values(Key) = Value
            m_Items.Add(Value)
            Return Value
        End Function

        Private Shared Function NewChild(ByVal ChildType As Type, ByVal Name As String) As PropertyBag
            Dim Child As PropertyBag = DirectCast(Activator.CreateInstance(ChildType), PropertyBag)
            Child.Kind = Name
            Return Child
        End Function

        ' Declared members keep their values in the bag under their own name.
        Protected Function Prop(<CallerMemberName> Optional ByVal Name As String = "") As Object
            Return GetItem(Name)
        End Function

        Protected Sub SetProp(ByVal Value As Object, <CallerMemberName> Optional ByVal Name As String = "")
            SetItem(Name, Value)
        End Sub

        Public Overrides Function TryGetMember(ByVal binder As GetMemberBinder, ByRef result As Object) As Boolean
            result = GetItem(binder.Name)
            Return True
        End Function

        Public Overrides Function TryInvokeMember(ByVal binder As InvokeMemberBinder, ByVal args() As Object, ByRef result As Object) As Boolean
            result = GetItem(binder.Name, args)
            Return True
        End Function

        Public Overrides Function TrySetMember(ByVal binder As SetMemberBinder, ByVal value As Object) As Boolean
            SetItem(binder.Name, value)
            Return True
        End Function

        Public Overrides Function TryGetIndex(ByVal binder As GetIndexBinder, ByVal indexes() As Object, ByRef result As Object) As Boolean
            result = GetDefault(indexes)
            Return True
        End Function

        Public Overrides Function TryInvoke(ByVal binder As InvokeBinder, ByVal args() As Object, ByRef result As Object) As Boolean
            result = GetDefault(args)
            Return True
        End Function

        Public Overrides Function TrySetIndex(ByVal binder As SetIndexBinder, ByVal indexes() As Object, ByVal value As Object) As Boolean
            SetItem("", value, indexes)
            Return True
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Items.GetEnumerator()
        End Function
    End Class

End Namespace
