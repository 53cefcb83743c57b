' Stand-in for the SAP GUI scripting engine, which can't be had here. It is not the engine: it
' has one generic element that answers every member the handlers call by late binding.
' Navigation members give elements, made blank the first time an id or member names them; a
' property set stores its value and a read answers it back, while other calls with arguments
' change nothing. Each element keeps the calls and sets it received, and writes each one as a line
' to standard error.

Imports System.Runtime.InteropServices

''' <summary>The engine's root: CreateObject("Sapgui.ScriptingCtrl.1") makes the application.</summary>
<ProgId("Sapgui.ScriptingCtrl.1")>
Public Class ScriptingCtrl
    Inherits GuiElement

    Public Sub New()
        MyBase.New(Nothing, "app")
    End Sub
End Class

Public Class GuiElement
    Inherits DynamicObject

    ' Members whose result the handlers hand to PutObject, beyond those answered below: each one
    ' gives a child element named after it.
    Private Shared ReadOnly PartMembers As New HashSet(Of String)(New String() {
        "AccLabelCollection", "ColumnOrder", "Columns", "CurListBoxEntry", "DumpState", "Entries",
        "FindByLabel", "FindByPosition", "GetAbsoluteRow", "GetColumnCol", "GetColumnHeaders",
        "GetColumnNames", "GetColumnTitles", "GetNodesCol", "GetRect", "GetSelectedNodes",
        "GetSubNodesCol", "GuiFocus", "HorizontalScrollbar", "Info", "LeftLabel", "LeftTab",
        "RightLabel", "Rows", "SelectedCells", "SelectedColumns", "SelectedTab", "SystemFocus",
        "Utils", "VerticalScrollbar"})
    Private Shared handleCount As Integer = 0

    Private ReadOnly owner As GuiElement
    Private ReadOnly path As String
    ' Path children (or a collection's items) in order, and children named after a member.
    Private ReadOnly items As New List(Of Object)
    Private ReadOnly parts As New Dictionary(Of String, GuiElement)
    Private ReadOnly values As New Dictionary(Of String, Object)

    ''' <summary>Each call received, as "Member(arguments)", and each set, as "Member = value".</summary>
    Public ReadOnly ReceivedCalls As New List(Of String)

    Public Sub New(ByVal parent As GuiElement, ByVal segment As String)
        owner = parent
        path = If(parent Is Nothing, "", parent.path) & "/" & segment
        values("Id") = path
        values("Name") = segment
        handleCount += 1
        values("Handle") = handleCount
    End Sub

    ''' <summary>A collection: an element with no path of its own that holds the given items.</summary>
    Public Sub New(ByVal contents As IEnumerable(Of Object))
        Me.New(Nothing, "")
        items.AddRange(contents)
    End Sub

    Public Overrides Function TryGetMember(ByVal binder As GetMemberBinder, ByRef result As Object) As Boolean
        result = Answer(binder.Name, New Object() {})
        Return True
    End Function

    Public Overrides Function TryInvokeMember(ByVal binder As InvokeMemberBinder, ByVal args() As Object, ByRef result As Object) As Boolean
        result = Answer(binder.Name, args)
        Return True
    End Function

    Public Overrides Function TrySetMember(ByVal binder As SetMemberBinder, ByVal value As Object) As Boolean
        Record(binder.Name & " = " & Describe(value))
        values(binder.Name) = value
        Return True
    End Function

    Private Sub Record(ByVal received As String)
        ReceivedCalls.Add(received)
        Console.Error.WriteLine(path & " " & received)
    End Sub

    Private Function Answer(ByVal member As String, ByVal args() As Object) As Object
        Record(member & "(" & String.Join(", ", args.Select(AddressOf Describe)) & ")")

        Select Case member
            Case "FindById"
                Return Find(CStr(args(0)))
            Case "FindByName", "FindByNameEx"
                Return Descendants().FirstOrDefault(Function(e) Equals(e.values("Name"), args(0)))
            Case "FindAllByName", "FindAllByNameEx"
                Return New GuiElement(Descendants().Where(Function(e) Equals(e.values("Name"), args(0))))
            Case "OpenConnection", "OpenConnectionByConnectionString"
                Dim connection As GuiElement = Child("con[" & items.Count & "]")
                connection.Child("ses[0]")
                connection.values(If(member = "OpenConnection", "Description", "ConnectionString")) = args(0)
                Return connection
            Case "Children", "Connections", "Sessions"
                If args.Length = 0 Then Return New GuiElement(items)
            Case "ActiveSession"
                If args.Length = 0 Then Return Root().items.Cast(Of GuiElement).SelectMany(Function(c) c.items).FirstOrDefault()
            Case "ActiveWindow"
                If args.Length = 0 Then Return Child("wnd[0]")
            Case "Parent", "ParentFrame"
                If args.Length = 0 Then Return owner
            Case "GetScriptingEngine"
                Return Root()
            Case "CreateGuiCollection"
                Return New GuiElement(New Object() {})
            Case "Count", "Length"
                If args.Length = 0 Then Return items.Count
            Case "Item", "ElementAt"
                Return items(CInt(args(0)))
            Case "Add"
                items.Add(args(0))
                Return ""
            Case "NewEnum"
                If args.Length = 0 Then Return items.GetEnumerator()
        End Select

        If PartMembers.Contains(member) Then
            If Not parts.ContainsKey(member) Then parts(member) = New GuiElement(Me, member)
            Return parts(member)
        End If
        Dim value As Object = Nothing
        If args.Length = 0 AndAlso values.TryGetValue(member, value) Then Return value
        Return ""
    End Function

    Private Shared Function Describe(ByVal arg As Object) As String
        Dim element As GuiElement = TryCast(arg, GuiElement)
        If element IsNot Nothing Then Return element.path
        Return If(arg Is Nothing, "Nothing", arg.ToString())
    End Function

    ''' <summary>An id from "/app" is absolute; any other is relative to this element.</summary>
    Private Function Find(ByVal id As String) As GuiElement
        Dim element As GuiElement = Me
        If id.StartsWith("/app") Then
            element = Root()
            id = id.Substring(4)
        End If
        For Each segment As String In id.Split("/"c)
            If segment <> "" Then element = element.Child(segment)
        Next
        Return element
    End Function

    Private Function Child(ByVal segment As String) As GuiElement
        Dim found As GuiElement = items.OfType(Of GuiElement).FirstOrDefault(Function(e) e.path = path & "/" & segment)
        If found Is Nothing Then
            found = New GuiElement(Me, segment)
            items.Add(found)
        End If
        Return found
    End Function

    Private Function Descendants() As IEnumerable(Of GuiElement)
        Return items.OfType(Of GuiElement).SelectMany(Function(e) New GuiElement() {e}.Concat(e.Descendants()))
    End Function

    Private Function Root() As GuiElement
        Return If(owner Is Nothing, Me, owner.Root())
    End Function
End Class
