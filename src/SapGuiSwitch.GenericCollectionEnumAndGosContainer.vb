' Forwards string-encoded calls to objects looked up by key, for generic collections, a generic
' enum target and GOS containers. Each dispatcher reads an operation code from inputValues(1) and
' resolves the target with GetObject(inputValues(2)). It converts any further slots with CInt,
' CBool or ValueOf and calls the named member late-bound. Object results pass through PutObject so
' the caller receives a string rather than the object, and scalar results are converted to String
' on return. Setters and unrecognised codes both answer "0".
Partial Module SapGuiSwitch

    ''' <summary>
    ''' Slot 1 holds the operation code, slot 2 the target key and slots 3 onward the arguments;
    ''' slot 0 is not read here. CInt on a non-numeric code throws before any member is touched.
    ''' </summary>
    Function callISapGenericCollection(ByVal inputValues() As String) As String
        ' CInt rounds half to even, so a code of "6.5" selects case 6 and "7.5" selects case 8.
        Select Case CInt(inputValues(1))
            Case 1
                '--- Item
                Return PutObject(GetObject(inputValues(2)).Item(ValueOf(inputValues(3))))
            Case 2
                '--- ElementAt
                Return PutObject(GetObject(inputValues(2)).ElementAt(CInt(inputValues(3))))
            Case 3
                '--- Add
                GetObject(inputValues(2)).Add(ValueOf(inputValues(3)))
                Return "0"
            Case 4
                '--- NewEnum
                Return PutObject(GetObject(inputValues(2)).NewEnum())
            Case 5
                '--- NewEnum
                GetObject(inputValues(2)).NewEnum = ValueOf(inputValues(3))
                Return "0"
            Case 6
                '--- Count
                Return GetObject(inputValues(2)).Count()
            Case 7
                '--- Count
                GetObject(inputValues(2)).Count = CInt(inputValues(3))
                Return "0"
            Case 8
                '--- Length
                Return GetObject(inputValues(2)).Length()
            Case 9
                '--- Length
                GetObject(inputValues(2)).Length = CInt(inputValues(3))
                Return "0"
            Case 10
                '--- Type
                Return GetObject(inputValues(2)).Type()
            Case 11
                '--- Type
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 12
                '--- TypeAsNumber
                Return GetObject(inputValues(2)).TypeAsNumber()
            Case 13
                '--- TypeAsNumber
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            ' Unknown codes return "0", the same reply as a successful setter, so the result alone
            ' does not show whether anything ran.
            Case Else
                Return "0"
        End Select
    End Function

    ''' <summary>
    ''' Converts slot 1 to an Integer and then returns "0"; no target object is looked up.
    ''' </summary>
    Function callISapGenericEnumTarget(ByVal inputValues() As String) As String
        ' The implicit conversion throws on a non-numeric slot 1, so such input raises an error
        ' instead of returning "0".
        Dim key As Integer = inputValues(1)
        Return "0"
    End Function

    ''' <summary>
    ''' Uses the same slot layout as the collection dispatcher, with codes 1 to 48 covering calls,
    ''' property reads and property writes on a GOS container.
    ''' </summary>
    Function callISapGosContainerTarget(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            Case 1
                '--- SetFocus
                GetObject(inputValues(2)).SetFocus()
                Return "0"
            Case 2
                '--- Visualize
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))
            Case 3
                '--- Visualize
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))
            Case 4
                '--- DumpState
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            Case 5
                '--- FindById
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))
            Case 6
                '--- FindById
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))
            Case 7
                '--- FindByName
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))
            Case 8
                '--- FindByNameEx
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 9
                '--- FindAllByName
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))
            Case 10
                '--- FindAllByNameEx
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 11
                '--- Name
                Return GetObject(inputValues(2)).Name()
            Case 12
                '--- Name
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 13
                '--- Type
                Return GetObject(inputValues(2)).Type()
            Case 14
                '--- Type
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 15
                '--- TypeAsNumber
                Return GetObject(inputValues(2)).TypeAsNumber()
            Case 16
                '--- TypeAsNumber
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 17
                '--- ContainerType
                Return GetObject(inputValues(2)).ContainerType()
            Case 18
                '--- ContainerType
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 19
                '--- Id
                Return GetObject(inputValues(2)).Id()
            Case 20
                '--- Id
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 21
                '--- Parent
                Return PutObject(GetObject(inputValues(2)).Parent())
            Case 22
                '--- Text
                Return GetObject(inputValues(2)).Text()
            Case 23
                '--- Text
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 24
                '--- Width
                Return GetObject(inputValues(2)).Width()
            Case 25
                '--- Width
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"
            Case 26
                '--- Height
                Return GetObject(inputValues(2)).Height()
            Case 27
                '--- Height
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"
            Case 28
                '--- ScreenLeft
                Return GetObject(inputValues(2)).ScreenLeft()
            Case 29
                '--- ScreenLeft
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"
            Case 30
                '--- ScreenTop
                Return GetObject(inputValues(2)).ScreenTop()
            Case 31
                '--- ScreenTop
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"
            Case 32
                '--- Tooltip
                Return GetObject(inputValues(2)).Tooltip()
            Case 33
                '--- Tooltip
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 34
                '--- Changeable
                Return GetObject(inputValues(2)).Changeable()
            Case 35
                '--- Changeable
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 36
                '--- Modified
                Return GetObject(inputValues(2)).Modified()
            Case 37
                '--- Modified
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"
            Case 38
                '--- IconName
                Return GetObject(inputValues(2)).IconName()
            Case 39
                '--- IconName
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case 40
                '--- AccTooltip
                Return GetObject(inputValues(2)).AccTooltip()
            Case 41
                '--- AccTooltip
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"
            Case 42
                '--- AccLabelCollection
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection())
            Case 43
                '--- AccText
                Return GetObject(inputValues(2)).AccText()
            Case 44
                '--- AccText
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"
            Case 45
                '--- AccTextOnRequest
                Return GetObject(inputValues(2)).AccTextOnRequest()
            Case 46
                '--- AccTextOnRequest
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"
            Case 47
                '--- ParentFrame
                Return PutObject(GetObject(inputValues(2)).ParentFrame())
            Case 48
                '--- Children
                Return PutObject(GetObject(inputValues(2)).Children())
            ' As in the collection dispatcher, an unmatched code falls through to "0".
            Case Else
                Return "0"
        End Select
    End Function

End Module
