' Turns string-array requests into late-bound calls on scroll containers and selector controls,
' and accepts requests for session event callbacks. Each function reads a numeric selector from
' inputValues(1) and the target from GetObject(inputValues(2)). Arguments come from the following
' slots, converted with CInt, CBool, CShort or ValueOf as each member needs. Object results are
' returned through PutObject and plain values as strings. Setters, calls without a result and
' unmatched selectors answer "0", and the session event functions always answer "0" once the
' selector parses.
Partial Module SapGuiSwitch

    ''' <summary>
    ''' Selectors run from 1 to 49, and several members appear twice so that callers choose a
    ''' selector by how many argument slots they fill. Any result that is not passed through
    ''' PutObject is converted to String implicitly by the late-bound return.
    ''' </summary>
    Public Function callISapScrollContainerTarget(ByVal inputValues() As String) As String
        ' CInt throws on non-numeric text and rounds fractions to even, so "2.5" selects case 2
        ' and "3.5" selects case 4. A missing slot at any index read below raises an index error
        ' instead of returning "0".
        Select Case CInt(inputValues(1))
            Case 1 'SetFocus
                GetObject(inputValues(2)).SetFocus()
                Return "0"

            Case 2 'Visualize
                ' Case 2 reads slots 3 and 4, while case 3 reads only slot 3. A caller that fills
                ' four argument slots but sends 3 silently loses the fourth value.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))

            Case 3 'Visualize
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))

            Case 4 'FindById
                ' The found object itself is not returned. What comes back is whatever PutObject
                ' produces for it, which is the same route every object-valued result below takes.
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))

            Case 5 'FindById
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))

            Case 6 'FindByName
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))

            Case 7 'FindByNameEx
                ' Slot 4 must parse as an integer here, whereas FindByName in case 6 passes slot 4
                ' through as raw text.
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))

            Case 8 'FindAllByName
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))

            Case 9 'FindAllByNameEx
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))

            Case 10 'Name get
                Return GetObject(inputValues(2)).Name()

            Case 11 'Name set
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"

            Case 12 'Type get
                Return GetObject(inputValues(2)).Type()

            Case 13 'Type set
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"

            Case 14 'TypeAsNumber get
                Return GetObject(inputValues(2)).TypeAsNumber()

            Case 15 'TypeAsNumber set
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"

            Case 16 'ContainerType get
                Return GetObject(inputValues(2)).ContainerType()

            Case 17 'ContainerType set
                ' CBool accepts "True"/"False" in any case and numeric text, so "0" gives False
                ' and "5" gives True. Any other text throws.
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"

            Case 18 'Id get
                Return GetObject(inputValues(2)).Id()

            Case 19 'Id set
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"

            Case 20 'Parent get
                Return PutObject(GetObject(inputValues(2)).Parent())

            Case 21 'Text get
                Return GetObject(inputValues(2)).Text()

            Case 22 'Text set
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"

            Case 23 'Width get
                Return GetObject(inputValues(2)).Width()

            Case 24 'Width set
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"

            Case 25 'Height get
                Return GetObject(inputValues(2)).Height()

            Case 26 'Height set
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"

            Case 27 'ScreenLeft get
                Return GetObject(inputValues(2)).ScreenLeft()

            Case 28 'ScreenLeft set
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"

            Case 29 'ScreenTop get
                Return GetObject(inputValues(2)).ScreenTop()

            Case 30 'ScreenTop set
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"

            Case 31 'Tooltip get
                Return GetObject(inputValues(2)).Tooltip()

            Case 32 'Tooltip set
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"

            Case 33 'Changeable get
                Return GetObject(inputValues(2)).Changeable()

            Case 34 'Changeable set
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"

            Case 35 'Modified get
                Return GetObject(inputValues(2)).Modified()

            Case 36 'Modified set
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"

            Case 37 'IconName get
                Return GetObject(inputValues(2)).IconName()

            Case 38 'IconName set
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"

            Case 39 'AccTooltip get
                Return GetObject(inputValues(2)).AccTooltip()

            Case 40 'AccTooltip set
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"

            Case 41 'AccLabelCollection get
                ' Collection-valued properties such as this one, Children and the scrollbars go
                ' through PutObject like single objects, so the caller receives one string for the
                ' whole collection.
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection())

            Case 42 'AccText get
                Return GetObject(inputValues(2)).AccText()

            Case 43 'AccText set
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"

            Case 44 'AccTextOnRequest get
                Return GetObject(inputValues(2)).AccTextOnRequest()

            Case 45 'AccTextOnRequest set
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"

            Case 46 'ParentFrame get
                Return PutObject(GetObject(inputValues(2)).ParentFrame())

            Case 47 'Children get
                Return PutObject(GetObject(inputValues(2)).Children())

            Case 48 'VerticalScrollbar get
                Return PutObject(GetObject(inputValues(2)).VerticalScrollbar())

            Case 49 'HorizontalScrollbar get
                Return PutObject(GetObject(inputValues(2)).HorizontalScrollbar())

            ' An unknown selector returns the same "0" as a successful setter, so the caller
            ' cannot tell the two apart from the result.
            Case Else
                Return "0"

        End Select

    End Function

    ''' <summary>
    ''' Uses the same slot layout as the scroll container function but a separate numbering of 1 to
    ''' 17. Only Text has a setter here, and the other properties are read-only through this path.
    ''' </summary>
    Public Function callISapSelectorCtrlScripting(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            Case 1 'Control set
                GetObject(inputValues(2)).Control(ValueOf(inputValues(3)))
                Return "0"

            Case 2 'Notify
                GetObject(inputValues(2)).Notify(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"

            Case 3 'NotifyControlEvent
                ' Slot 3 is read as an integer, slot 4 as a boolean and slot 5 through ValueOf, in
                ' the order the member takes them.
                GetObject(inputValues(2)).NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), ValueOf(inputValues(5)))
                Return "0"

            Case 4 'NotifyContainerSink
                GetObject(inputValues(2)).NotifyContainerSink(ValueOf(inputValues(3)))
                Return "0"

            Case 5 'DumpState
                ' DumpState and GetRect take slot 3 as raw text and hand their object results to
                ' PutObject. HitTest and IsReadOnlyCall return their values directly as strings.
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))

            Case 6 'HitTest
                Return GetObject(inputValues(2)).HitTest(CInt(inputValues(3)), CInt(inputValues(4)))

            Case 7 'GetRect
                Return PutObject(GetObject(inputValues(2)).GetRect(inputValues(3)))

            Case 8 'IsReadOnlyCall
                Return GetObject(inputValues(2)).IsReadOnlyCall(CInt(inputValues(3)))

            Case 9 'Name get
                Return GetObject(inputValues(2)).Name()

            Case 10 'Type get
                Return GetObject(inputValues(2)).Type()

            Case 11 'SubType get
                Return GetObject(inputValues(2)).SubType()

            Case 12 'Id get
                Return GetObject(inputValues(2)).Id()

            Case 13 'Text get
                Return GetObject(inputValues(2)).Text()

            Case 14 'Text set
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"

            Case 15 'Tooltip get
                Return GetObject(inputValues(2)).Tooltip()

            Case 16 'Changeable get
                Return GetObject(inputValues(2)).Changeable()

            Case 17 'ChangeSelection
                ' CShort limits the value to -32768 through 32767, and anything outside that range
                ' throws an overflow error instead of being truncated.
                GetObject(inputValues(2)).ChangeSelection(CShort(inputValues(3)))
                Return "0"

            Case Else
                Return "0"
        End Select

    End Function

    ''' <summary>
    ''' The empty Select still evaluates CInt(inputValues(1)), so a missing or non-numeric selector
    ''' throws even though no selector is acted on.
    ''' </summary>
    Public Function callISapSessionEvents(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select
        'callback interface should not have a return value
        Return "0"
    End Function

    Public Function callISapSessionEventsAdapter(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select
        'callback interface should not have a return value
        Return "0"
    End Function

    ''' <summary>
    ''' Case 1 has no statements, so a matching selector does nothing further and falls through to
    ''' the same "0" as any other number.
    ''' </summary>
    Public Function callISapSessionEvents_ActivatedEvent(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            Case 1 'Activated
        End Select
        'callback interface should not have a return value
        Return "0"
    End Function

    ''' <summary>
    ''' Both cases are empty, so selectors 1 and 2 behave exactly like an unmatched selector, and
    ''' only the CInt conversion can change the outcome.
    ''' </summary>
    Public Function callISapSessionEvents_AutomationFCodeEvent(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            Case 1 'AutomationFCode
            Case 2 'AutomationUCFCode
        End Select
        'callback interface should not have a return value
        Return "0"
    End Function

End Module
