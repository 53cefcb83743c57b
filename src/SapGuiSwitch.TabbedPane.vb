' Runs one tabbed-pane operation described by an array of strings and returns its result as a
' string. Element 1 picks the operation, element 2 is passed to GetObject to get the target
' object, and elements 3 and 4 carry arguments. Plain values go back as strings, results that are
' objects are passed through PutObject, and setters and SetFocus answer "0".
Partial Module SapGuiSwitch
    ''' <summary>
    ''' Element 0 is never read here, so callers may use it for anything. An array too short for the
    ''' chosen case throws IndexOutOfRangeException rather than returning a code.
    ''' </summary>
    Public Function callISapTabbedPane(ByVal inputValues() As String) As String
        ' CInt throws InvalidCastException on a non-numeric code such as "abc". A fractional code
        ' is rounded to the nearest even number, so "2.5" becomes 2 and runs Visualize with two
        ' arguments.
        Select Case CInt(inputValues(1))
            Case 1
                ' ISapTabbedPane.SetFocus
                GetObject(inputValues(2)).SetFocus()
                ' A fixed "0" is the only sign of success, because the call has no value of its
                ' own to return.
                Return "0"
            Case 2
                ' ISapTabbedPane.Visualize
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))
            Case 3
                ' ISapTabbedPane.Visualize
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))
            Case 4
                ' ISapTabbedPane.DumpState
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            Case 5
                ' ISapTabbedPane.FindById
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))
            Case 6
                ' ISapTabbedPane.FindById
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))
            Case 7
                ' ISapTabbedPane.FindByName
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))
            Case 8
                ' ISapTabbedPane.FindByNameEx
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 9
                ' ISapTabbedPane.FindAllByName
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))
            Case 10
                ' ISapTabbedPane.FindAllByNameEx
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 11
                ' ISapTabbedPane.Name
                Return GetObject(inputValues(2)).Name()
            Case 12
                ' ISapTabbedPane.Name
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 13
                ' ISapTabbedPane.Type
                Return GetObject(inputValues(2)).Type()
            Case 14
                ' ISapTabbedPane.Type
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 15
                ' ISapTabbedPane.TypeAsNumber
                Return GetObject(inputValues(2)).TypeAsNumber()
            Case 16
                ' ISapTabbedPane.TypeAsNumber
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 17
                ' ISapTabbedPane.ContainerType
                Return GetObject(inputValues(2)).ContainerType()
            Case 18
                ' ISapTabbedPane.ContainerType
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 19
                ' ISapTabbedPane.Id
                Return GetObject(inputValues(2)).Id()
            Case 20
                ' ISapTabbedPane.Id
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 21
                ' ISapTabbedPane.Parent
                Return PutObject(GetObject(inputValues(2)).Parent())
            Case 22
                ' ISapTabbedPane.Text
                Return GetObject(inputValues(2)).Text()
            Case 23
                ' ISapTabbedPane.Text
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 24
                ' ISapTabbedPane.Width
                Return GetObject(inputValues(2)).Width()
            Case 25
                ' ISapTabbedPane.Width
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"
            Case 26
                ' ISapTabbedPane.Height
                Return GetObject(inputValues(2)).Height()
            Case 27
                ' ISapTabbedPane.Height
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"
            Case 28
                ' ISapTabbedPane.ScreenLeft
                Return GetObject(inputValues(2)).ScreenLeft()
            Case 29
                ' ISapTabbedPane.ScreenLeft
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"
            Case 30
                ' ISapTabbedPane.ScreenTop
                Return GetObject(inputValues(2)).ScreenTop()
            Case 31
                ' ISapTabbedPane.ScreenTop
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"
            Case 32
                ' ISapTabbedPane.Tooltip
                Return GetObject(inputValues(2)).Tooltip()
            Case 33
                ' ISapTabbedPane.Tooltip
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 34
                ' ISapTabbedPane.Changeable
                Return GetObject(inputValues(2)).Changeable()
            Case 35
                ' ISapTabbedPane.Changeable
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 36
                ' ISapTabbedPane.Modified
                Return GetObject(inputValues(2)).Modified()
            Case 37
                ' ISapTabbedPane.Modified
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"
            Case 38
                ' ISapTabbedPane.IconName
                Return GetObject(inputValues(2)).IconName()
            Case 39
                ' ISapTabbedPane.IconName
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case 40
                ' ISapTabbedPane.AccTooltip
                Return GetObject(inputValues(2)).AccTooltip()
            Case 41
                ' ISapTabbedPane.AccTooltip
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"
            Case 42
                ' ISapTabbedPane.AccLabelCollection
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection())
            Case 43
                ' ISapTabbedPane.AccText
                Return GetObject(inputValues(2)).AccText()
            Case 44
                ' ISapTabbedPane.AccText
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"
            Case 45
                ' ISapTabbedPane.AccTextOnRequest
                Return GetObject(inputValues(2)).AccTextOnRequest()
            Case 46
                ' ISapTabbedPane.AccTextOnRequest
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"
            Case 47
                ' ISapTabbedPane.ParentFrame
                Return PutObject(GetObject(inputValues(2)).ParentFrame())
            Case 48
                ' ISapTabbedPane.Children
                Return PutObject(GetObject(inputValues(2)).Children())
            Case 49
                ' ISapTabbedPane.LeftTab
                Return PutObject(GetObject(inputValues(2)).LeftTab())
            Case 50
                ' ISapTabbedPane.SelectedTab
                Return PutObject(GetObject(inputValues(2)).SelectedTab())
            ' Any code outside 1 to 50 returns "0" without touching any object, which looks the
            ' same as a successful setter.
            Case Else
                Return "0"
        End Select
    End Function

End Module
