' Dispatches one request, packed as an array of strings, to a member of a GUI element object and
' returns the answer as a string. Element 1 picks the operation by number, element 2 is passed to
' GetObject to reach the target, and elements 3 and 4 carry arguments, converted with CInt, CBool
' or ValueOf as each member needs. Element 0 is never read here. Members that yield another object
' go through PutObject, whose return value is handed back, while plain values are returned
' directly.
Partial Module SapGuiSwitch

    Public Function callISapToolbarTarget(ByVal inputValues() As String) As String
        ' CInt throws on a non-numeric code, and a short array throws on indexing, so callers must
        ' send at least the elements their case reads; for example {"?","24","w","300"} selects
        ' case 24, sets Width to 300 and returns "0".
        Select Case CInt(inputValues(1))

            Case 1
                ' Every setter or action case returns the fixed string "0" since the member itself
                ' gives nothing back.
                GetObject(inputValues(2)).SetFocus()
                Return "0"
            Case 2
                ' Cases 2 and 3 call the same Visualize member, one with the extra ValueOf
                ' argument from element 4 and one without it, so the code decides the arity.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))
            Case 3
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))
            Case 4
                ' Case 4 passes a second FindById argument built by ValueOf, and case 5 omits it,
                ' so element 4 is only read in case 4.
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))
            Case 5
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))
            Case 6
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))
            Case 7
                ' The Ex variants take an integer in element 4, while the plain FindByName and
                ' FindAllByName pass element 4 on as text.
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 8
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))
            Case 9
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 10
                Return GetObject(inputValues(2)).Name
            Case 11
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 12
                Return GetObject(inputValues(2)).Type
            Case 13
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 14
                ' Numeric and Boolean properties are returned without explicit conversion and
                ' become strings through the Function's String return type.
                Return GetObject(inputValues(2)).TypeAsNumber
            Case 15
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 16
                Return GetObject(inputValues(2)).ContainerType
            Case 17
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 18
                Return GetObject(inputValues(2)).Id
            Case 19
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 20
                Return PutObject(GetObject(inputValues(2)).Parent)
            Case 21
                Return GetObject(inputValues(2)).Text
            Case 22
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 23
                Return GetObject(inputValues(2)).Width
            Case 24
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"
            Case 25
                Return GetObject(inputValues(2)).Height
            Case 26
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"
            Case 27
                Return GetObject(inputValues(2)).ScreenLeft
            Case 28
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"
            Case 29
                Return GetObject(inputValues(2)).ScreenTop
            Case 30
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"
            Case 31
                Return GetObject(inputValues(2)).Tooltip
            Case 32
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 33
                Return GetObject(inputValues(2)).Changeable
            Case 34
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 35
                Return GetObject(inputValues(2)).Modified
            Case 36
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"
            Case 37
                Return GetObject(inputValues(2)).IconName
            Case 38
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case 39
                Return GetObject(inputValues(2)).AccTooltip
            Case 40
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"
            Case 41
                ' The collection is not returned directly; like every object result, it is routed
                ' through PutObject.
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection)
            Case 42
                Return GetObject(inputValues(2)).AccText
            Case 43
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"
            Case 44
                Return GetObject(inputValues(2)).AccTextOnRequest
            Case 45
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"
            Case 46
                Return PutObject(GetObject(inputValues(2)).ParentFrame)
            Case 47
                Return PutObject(GetObject(inputValues(2)).Children)
            ' An unknown operation number also returns "0", the same value as a successful setter,
            ' so a caller cannot tell the two apart from the result.
            Case Else
                Return "0"
        End Select
    End Function

End Module
