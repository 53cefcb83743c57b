' Turns numbered requests, arriving as string arrays, into late-bound calls on screen elements and
' scrollbars. Each function reads a member code from element 1 and the target reference from
' element 2, and resolves that target through GetObject. It then runs the matching property read,
' property write or method, with any arguments taken from elements 3 and 4. Object results pass
' through PutObject before being returned, scalar results are converted to String, and writes or
' calls with no result answer "0". Neither function reads element 0, and both answer "0" for a
' code they do not list.
Partial Module SapGuiSwitch

    ''' <summary>
    ''' Codes 1 to 52 map to screen-element members, and most getters pair with a setter at the next
    ''' code: 24 reads Text and 25 writes inputValues(3) into it. CInt throws if inputValues(1) is
    ''' not numeric, and an array too short for the chosen case raises IndexOutOfRangeException
    ''' before any call is made.
    ''' </summary>
    Public Function callISapScreenTarget(ByVal inputValues() As String) As String

        Select Case CInt(inputValues(1))
            Case 1 'Call scriptObject.SetFocus
                GetObject(inputValues(2)).SetFocus()
                Return "0"
            Case 2 'obj.Visualize(inputValues(3),variant)
                ' The late-bound result is converted to String on return, so a Boolean comes back
                ' as "True" or "False". inputValues(4) goes through ValueOf rather than being
                ' passed as raw text.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))
            Case 3 'obj.Visualize(bool)
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))
            Case 4 'obj.DumpState(filename)
                ' DumpState yields an object, so the caller receives the string PutObject returns
                ' rather than the object itself.
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            Case 5 'obj.FindById(Id,variant)
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))
            Case 6 'obj.FindById(Id)
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))
            Case 7 'obj.FindByName(name,type)
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))
            Case 8 'obj.FindByNameEx(name,number)
                ' The number argument goes through CInt, so "2.5" rounds half-to-even to 2 and
                ' non-numeric text throws InvalidCastException.
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 9 'obj.FindAllByName(name,visible)
                ' Unlike the Ex variants, inputValues(4) is passed here as the raw string, and any
                ' conversion is left to the late-bound call.
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))
            Case 10 'obj.FindAllByNameEx(name,number)
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 11 'obj.FindByLabel(label,visible)
                Return PutObject(GetObject(inputValues(2)).FindByLabel(inputValues(3), inputValues(4)))
            Case 12 'obj.SelectContextMenuItem(Name)
                GetObject(inputValues(2)).SelectContextMenuItem(inputValues(3))
                Return "0"
            Case 13 'obj.Name
                Return GetObject(inputValues(2)).Name
            Case 14 'obj.Name(text)
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 15 'obj.Type
                Return GetObject(inputValues(2)).Type
            Case 16 'obj.Type(var)
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 17 'obj.TypeAsNumber
                Return GetObject(inputValues(2)).TypeAsNumber
            Case 18 'obj.TypeAsNumber(var)
                ' Numeric setters apply CInt to inputValues(3), so a value outside the Integer
                ' range throws OverflowException before the target is changed.
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 19 'obj.ContainerType
                Return GetObject(inputValues(2)).ContainerType
            Case 20 'obj.ContainerType(bool)
                ' CBool accepts "True" or "False" and also numeric text, where any nonzero number
                ' such as "1" gives True and "0" gives False.
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 21 'obj.Id
                Return GetObject(inputValues(2)).Id
            Case 22 'obj.Id(text)
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 23 'obj.Parent
                Return PutObject(GetObject(inputValues(2)).Parent)
            Case 24 'obj.Text
                Return GetObject(inputValues(2)).Text
            Case 25 'obj.Text(txt)
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 26 'obj.Width
                Return GetObject(inputValues(2)).Width
            Case 27 'obj.Width(num)
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"
            Case 28 'obj.Height
                Return GetObject(inputValues(2)).Height
            Case 29 'obj.Height(num)
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"
            Case 30 'obj.ScreenLeft
                Return GetObject(inputValues(2)).ScreenLeft
            Case 31 'obj.ScreenLeft(num)
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"
            Case 32 'obj.ScreenTop
                Return GetObject(inputValues(2)).ScreenTop
            Case 33 'obj.ScreenTop(num)
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"
            Case 34 'obj.Tooltip
                Return GetObject(inputValues(2)).Tooltip
            Case 35 'obj.Tooltip(caption)
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 36 'obj.Changeable
                Return GetObject(inputValues(2)).Changeable
            Case 37 'obj.Changeable(bool)
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 38 'obj.Modified
                Return GetObject(inputValues(2)).Modified
            Case 39 'obj.Modified(bool)
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"
            Case 40 'obj.IconName
                Return GetObject(inputValues(2)).IconName
            Case 41 'obj.IconName(text)
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case 42 'obj.AccTooltip
                Return GetObject(inputValues(2)).AccTooltip
            Case 43 'obj.AccTooltip(text)
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"
            Case 44 'obj.AccLabelCollection
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection)
            Case 45 'obj.AccText
                Return GetObject(inputValues(2)).AccText
            Case 46 'obj.AccText(text)
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"
            Case 47 'obj.AccTextOnRequest
                Return GetObject(inputValues(2)).AccTextOnRequest
            Case 48 'obj.AccTextOnRequest(text)
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"
            Case 49 'obj.ParentFrame
                Return PutObject(GetObject(inputValues(2)).ParentFrame)
            Case 50 'obj.Children
                ' Collections such as Children take the same PutObject path as single objects.
                Return PutObject(GetObject(inputValues(2)).Children)
            Case 51 'obj.VerticalScrollbar
                Return PutObject(GetObject(inputValues(2)).VerticalScrollbar)
            Case 52 'obj.HorizontalScrollbar
                Return PutObject(GetObject(inputValues(2)).HorizontalScrollbar)

        End Select

        ' This line is reached only when no Case matches, so an unknown code gets the same "0"
        ' answer as a successful write.
        Return "0"

    End Function


    ''' <summary>
    ''' Scrollbar requests use the same layout: the code is in element 1, the target in element 2,
    ''' and an integer value in element 3 for the even-numbered setters. Odd codes 1, 3, 5 and 7
    ''' read Position, PageSize, Maximum and Minimum and return them in string form, so a Position
    ''' of 40 comes back as "40".
    ''' </summary>
    Public Function callISapScrollbarTarget(ByVal inputValues() As String) As String

        Select Case CInt(inputValues(1))
            Case 1 'obj.Position
                Return GetObject(inputValues(2)).Position
            Case 2 '(obj.Position(num))
                GetObject(inputValues(2)).Position = CInt(inputValues(3))
                Return "0"
            Case 3 'obj.PageSize
                Return GetObject(inputValues(2)).PageSize
            Case 4 'obj.PageSize(num)
                GetObject(inputValues(2)).PageSize = CInt(inputValues(3))
                Return "0"
            Case 5 'obj.Maximum
                Return GetObject(inputValues(2)).Maximum
            Case 6 'obj.Maximum(num)
                GetObject(inputValues(2)).Maximum = CInt(inputValues(3))
                Return "0"
            Case 7 'obj.Minimum
                Return GetObject(inputValues(2)).Minimum
            Case 8 'obj.Minimum(num)
                GetObject(inputValues(2)).Minimum = CInt(inputValues(3))
                Return "0"
        End Select

        ' Codes outside 1 to 8 end here with "0", which is the same answer the setters give.
        Return "0"

    End Function

End Module
