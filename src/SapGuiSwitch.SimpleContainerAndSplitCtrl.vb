' Exposes automation objects through a string-only call interface. In each function, element 1 of
' the array picks an operation, element 2 is handed to GetObject to get the target, and later
' elements are the operation's arguments. The chosen member is invoked on that target and its
' result comes back as a string. Object results first pass through PutObject, while plain writes
' and void calls answer "0". The first function covers a simple container's members and the second
' a split control's, and neither reads element 0.
Partial Module SapGuiSwitch
    Public Function callISapSimpleContainerTarget(ByVal inputValues() As String) As String
        Dim selectionValue As Integer
        ' CInt throws on text that is not numeric and rounds fractional text to even, so "2.5"
        ' selects case 2 and "3.5" selects case 4.
        selectionValue = CInt(inputValues(1))
        Select Case selectionValue
            Case 1
                ' Every case reads element 2 before the member call, so the array must hold at
                ' least three entries; a shorter one raises IndexOutOfRangeException.
                GetObject(inputValues(2)).SetFocus()
                Return "0"
            Case 2
                ' Cases 2 and 3 call the same member with and without the trailing argument, and
                ' case 2 needs five array entries. CBool accepts "True" or "False" and numeric
                ' text, so "1" gives True and "0" gives False; any other text throws.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))
            Case 3
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))
            Case 4
                ' Object results go through PutObject, so the caller gets whatever string
                ' PutObject produces instead of the object itself.
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))
            Case 5
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))
            Case 6
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))
            Case 7
                ' Unlike case 6, the fourth element is converted with CInt before the call, so it
                ' must be numeric text.
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 8
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))
            Case 9
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 10
                ' A getter's result becomes the String return by conversion, so a width of 120
                ' comes back as "120" and a Boolean as "True" or "False".
                Return GetObject(inputValues(2)).Name()
            Case 11
                ' Assigning a value to the property writes it. Every write returns "0".
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 12
                Return GetObject(inputValues(2)).Type()
            Case 13
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 14
                Return GetObject(inputValues(2)).TypeAsNumber()
            Case 15
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 16
                Return GetObject(inputValues(2)).ContainerType()
            Case 17
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 18
                Return GetObject(inputValues(2)).Id()
            Case 19
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 20
                Return PutObject(GetObject(inputValues(2)).Parent())
            Case 21
                Return GetObject(inputValues(2)).Text()
            Case 22
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 23
                Return GetObject(inputValues(2)).Width()
            Case 24
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"
            Case 25
                Return GetObject(inputValues(2)).Height()
            Case 26
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"
            Case 27
                Return GetObject(inputValues(2)).ScreenLeft()
            Case 28
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"
            Case 29
                Return GetObject(inputValues(2)).ScreenTop()
            Case 30
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"
            Case 31
                Return GetObject(inputValues(2)).Tooltip()
            Case 32
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 33
                Return GetObject(inputValues(2)).Changeable()
            Case 34
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 35
                Return GetObject(inputValues(2)).Modified()
            Case 36
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"
            Case 37
                Return GetObject(inputValues(2)).IconName()
            Case 38
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case 39
                Return GetObject(inputValues(2)).AccTooltip()
            Case 40
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"
            Case 41
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection())
            Case 42
                Return GetObject(inputValues(2)).AccText()
            Case 43
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"
            Case 44
                Return GetObject(inputValues(2)).AccTextOnRequest()
            Case 45
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"
            Case 46
                Return PutObject(GetObject(inputValues(2)).ParentFrame())
            Case 47
                Return PutObject(GetObject(inputValues(2)).Children())
            ' Unknown selectors, including 0 and negative numbers, return "0" with no call made.
            ' That is the same answer a successful write gives, so the caller cannot tell the two
            ' apart.
            Case Else
                Return "0"
        End Select
    End Function
    ''' <summary>
    ''' Uses the same array layout as the function above, but its selector numbers are its own: 9
    ''' reads Name here while 10 reads it above, so numbers do not carry over between the two.
    ''' </summary>
    Public Function callISapSplitCtrlScripting(ByVal inputValues() As String) As String
        Dim selectionValue As Integer
        selectionValue = CInt(inputValues(1))
        Select Case selectionValue
            Case 1
                ' Whatever this call returns is dropped, and the case always answers "0".
                GetObject(inputValues(2)).Control(ValueOf(inputValues(3)))
                Return "0"
            Case 2
                GetObject(inputValues(2)).Notify(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"
            Case 3
                ' This case reads up to element 5, so the array needs six entries.
                GetObject(inputValues(2)).NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), ValueOf(inputValues(5)))
                Return "0"
            Case 4
                GetObject(inputValues(2)).NotifyContainerSink(ValueOf(inputValues(3)))
                Return "0"
            Case 5
                ' Element 3 is passed as raw text, with no conversion.
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            Case 6
                ' Both elements 3 and 4 must be integer text, and the member's answer is converted
                ' to the String return.
                Return GetObject(inputValues(2)).HitTest(CInt(inputValues(3)), CInt(inputValues(4)))
            Case 7
                Return PutObject(GetObject(inputValues(2)).GetRect(inputValues(3)))
            Case 8
                Return GetObject(inputValues(2)).IsReadOnlyCall(CInt(inputValues(3)))
            Case 9
                Return GetObject(inputValues(2)).Name()
            Case 10
                Return GetObject(inputValues(2)).Type()
            Case 11
                Return GetObject(inputValues(2)).SubType()
            Case 12
                Return GetObject(inputValues(2)).Id()
            ' Text is the only property this function can write; Name, Type, Id and the other
            ' readers here have no matching write case, unlike the container function.
            Case 13
                Return GetObject(inputValues(2)).Text()
            Case 14
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 15
                Return GetObject(inputValues(2)).Tooltip()
            Case 16
                Return GetObject(inputValues(2)).Changeable()
            ' Selectors past 16 land here and answer "0" without touching the target.
            Case Else
                Return "0"
        End Select
    End Function

End Module
