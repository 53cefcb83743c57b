' Two dispatchers that turn a string array into one late-bound call on an object, which is fetched
' through GetObject by the key in element 2. Element 1 picks the member and elements 3 and 4 carry
' arguments. Object results go through PutObject and its string is returned. Setters, calls
' without results and unknown selectors all return "0".
Partial Module SapGuiSwitch

    ''' <summary>
    ''' Element 0 is never read here. CInt throws on a selector that is not numeric, before any
    ''' object is looked up.
    ''' </summary>
    Public Function callISapConnectionTarget(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            Case 1  'FindById(2)
                ' The second argument goes through ValueOf first, while the id in element 3 is
                ' passed as raw text.
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))
            Case 2  'FindById(1)
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))
            Case 3  'CloseSession
                ' CloseSession has no result to return, so a completed call reports "0", the same
                ' as a setter.
                GetObject(inputValues(2)).CloseSession(inputValues(3))
                Return "0"
            Case 4  'Name(get)
                ' The late-bound value is coerced to the String return type, so a number such as 5
                ' comes back as "5".
                Return GetObject(inputValues(2)).Name
            Case 5  'Name(set)
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 6  'Type(get)
                Return GetObject(inputValues(2)).Type
            Case 7  'Type(set)
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 8  'TypeAsNumber(get)
                Return GetObject(inputValues(2)).TypeAsNumber
            Case 9  'TypeAsNumber(set)
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 10  'ContainerType(get)
                Return GetObject(inputValues(2)).ContainerType
            Case 11  'ContainerType(set)
                ' CBool throws on text it cannot convert, so a bad value fails the call instead of
                ' returning "0".
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 12  'Id(get)
                Return GetObject(inputValues(2)).Id
            Case 13  'Id(set)
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 14  'Parent(prop as o)
                ' Parent, Children and Sessions return objects, so they go through PutObject
                ' instead of being converted to text.
                Return PutObject(GetObject(inputValues(2)).Parent)
            Case 15  'Children(prop as o)
                Return PutObject(GetObject(inputValues(2)).Children)
            Case 16  'Sessions(prop as o)
                Return PutObject(GetObject(inputValues(2)).Sessions)
            Case 17  'DisabledByServer(get)
                Return GetObject(inputValues(2)).DisabledByServer
            Case 18  'DisabledByServer(set)
                GetObject(inputValues(2)).DisabledByServer = CBool(inputValues(3))
                Return "0"
            Case 19  'Description(get)
                Return GetObject(inputValues(2)).Description
            Case 20  'Description(set)
                GetObject(inputValues(2)).Description = inputValues(3)
                Return "0"
            Case 21  'ConnectionString(get)
                Return GetObject(inputValues(2)).ConnectionString
            Case 22  'ConnectionString(set)
                GetObject(inputValues(2)).ConnectionString = inputValues(3)
                Return "0"
            ' An unmatched selector also yields "0", so a caller cannot tell it apart from a
            ' completed setter.
            Case Else
                Return "0"
        End Select
    End Function

    ''' <summary>
    ''' The selectors follow the connection numbering only for FindById. Because this list has no
    ''' CloseSession, selector 3 here is Name(get), while in the connection dispatcher it is
    ''' CloseSession.
    ''' </summary>
    Public Function callISapContainerTarget(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            Case 1  'FindById(2)
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))
            Case 2  'FindById(1)
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))
            Case 3  'Name(get)
                Return GetObject(inputValues(2)).Name
            Case 4  'Name(set)
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 5  'Type(get)
                Return GetObject(inputValues(2)).Type
            Case 6  'Type(set)
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 7  'TypeAsNumber(get)
                Return GetObject(inputValues(2)).TypeAsNumber
            Case 8  'TypeAsNumber(set)
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 9  'ContainerType(get)
                Return GetObject(inputValues(2)).ContainerType
            Case 10  'ContainerType(set)
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 11  'Id(get)
                Return GetObject(inputValues(2)).Id
            Case 12  'Id(set)
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 13  'Parent(prop as o)
                Return PutObject(GetObject(inputValues(2)).Parent)
            Case 14  'Children(prop as o)
                Return PutObject(GetObject(inputValues(2)).Children)
            ' Selectors above 14, including the connection-only Sessions, DisabledByServer,
            ' Description and ConnectionString, fall through to "0".
            Case Else
                Return "0"
        End Select
    End Function

End Module
