' Turns string-encoded requests into late-bound calls on objects, for two interfaces: stage
' controls and the status bar. In every request, inputValues(1) is the numeric operation selector
' and inputValues(2) is the key that GetObject resolves to the target object. Any further slots
' are call arguments, converted with CInt, CBool or ValueOf, or passed as raw strings. Scalar
' results come back through CStr, and object results through PutObject. Setters, void calls and
' unknown selectors all return "0". Option Strict Off is what allows members to be called on the
' untyped result of GetObject, with binding done at run time.
Option Strict Off
Option Explicit On

Partial Module SapGuiSwitch

    ''' <summary>
    ''' Handler for ISapStageCtrlScripting-Calls
    ''' </summary>
    Public Function callISapStageCtrlScripting(ByVal inputValues() As String) As String
        ' CInt parses the selector text, so "3" picks NotifyControlEvent here, while non-numeric
        ' text throws InvalidCastException before any object is looked up; inputValues(0) is not
        ' read by this method.
        Select Case CInt(inputValues(1))
            Case 1 'Control
                ' Arguments that go through ValueOf are not converted by CInt or CBool, so their
                ' type is whatever ValueOf returns for the text.
                GetObject(inputValues(2)).Control(ValueOf(inputValues(3)))
                Return "0"
            Case 2 'Notify
                GetObject(inputValues(2)).Notify(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"
            Case 3 'NotifyControlEvent
                ' Argument order is fixed by slot: inputValues(3) becomes an integer,
                ' inputValues(4) a Boolean via CBool (which accepts "True"/"False" or numeric
                ' text, nonzero meaning True), and inputValues(5) goes through ValueOf.
                GetObject(inputValues(2)).NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), ValueOf(inputValues(5)))
                Return "0"
            Case 4 'NotifyContainerSink
                GetObject(inputValues(2)).NotifyContainerSink(ValueOf(inputValues(3)))
                Return "0"
            Case 5 'DumpState
                ' DumpState returns an object rather than a scalar, so its result goes through
                ' PutObject, and that string is what the caller receives.
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            Case 6 'HitTest
                ' Both coordinates must be integer text; with CInt, "10.5" rounds to 10
                ' (round-half-to-even), and a blank string throws.
                Return CStr(GetObject(inputValues(2)).HitTest(CInt(inputValues(3)), CInt(inputValues(4))))
            Case 7 'GetRect
                Return PutObject(GetObject(inputValues(2)).GetRect(inputValues(3)))
            Case 8 'IsReadOnlyCall
                Return CStr(GetObject(inputValues(2)).IsReadOnlyCall(CInt(inputValues(3))))
            Case 9 'Name
                Return CStr(GetObject(inputValues(2)).Name)
            Case 10 'Type
                Return CStr(GetObject(inputValues(2)).Type)
            Case 11 'SubType
                Return CStr(GetObject(inputValues(2)).SubType)
            Case 12 'Id
                Return CStr(GetObject(inputValues(2)).Id)
            Case 13 'Text
                Return CStr(GetObject(inputValues(2)).Text)
            Case 14 'Text
                ' Selectors 13 and 14 share the Text property: 13 reads it and 14 assigns
                ' inputValues(3) unchanged.
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 15 'Tooltip
                Return CStr(GetObject(inputValues(2)).Tooltip)
            Case 16 'Changeable
                Return CStr(GetObject(inputValues(2)).Changeable)
        End Select
        ' Reached only by a selector with no matching Case, which returns the same "0" as a
        ' successful void call, so the caller cannot tell the two apart.
        Return "0"
    End Function

    ''' <summary>
    ''' Handler for ISapStatusbarTarget-Calls
    ''' </summary>
    Public Function callISapStatusbarTarget(ByVal inputValues() As String) As String
        ' Most property selectors here come in pairs, the lower number reading the property and
        ' the next one writing inputValues(3) to it, for example 20 reads Width and 21 sets it.
        Select Case CInt(inputValues(1))
            Case 1 'SetFocus
                GetObject(inputValues(2)).SetFocus()
                Return "0"
            Case 2 'Visualize
                ' Selectors 2 and 3 both call Visualize, 2 with a second argument from
                ' ValueOf(inputValues(4)) and 3 with the Boolean only, so late binding picks the
                ' member from the argument count.
                Return CStr(GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4))))
            Case 3 'Visualize
                Return CStr(GetObject(inputValues(2)).Visualize(CBool(inputValues(3))))
            Case 4 'DumpState
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            Case 5 'MessageParameter
                Return CStr(GetObject(inputValues(2)).MessageParameter(CInt(inputValues(3))))
            Case 6 'DoubleClick
                GetObject(inputValues(2)).DoubleClick()
                Return "0"
            Case 7 'Name
                Return CStr(GetObject(inputValues(2)).Name)
            Case 8 'Name
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 9 'Type
                Return CStr(GetObject(inputValues(2)).Type)
            Case 10 'Type
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 11 'TypeAsNumber
                Return CStr(GetObject(inputValues(2)).TypeAsNumber)
            Case 12 'TypeAsNumber
                ' Unlike Type (selector 10), which assigns raw text, TypeAsNumber is converted
                ' with CInt first, so "7" is stored as the integer 7.
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 13 'ContainerType
                Return CStr(GetObject(inputValues(2)).ContainerType)
            Case 14 'ContainerType
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 15 'Id
                Return CStr(GetObject(inputValues(2)).Id)
            Case 16 'Id
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 17 'Parent
                ' Parent, AccLabelCollection (38) and ParentFrame (43) return objects, so they go
                ' through PutObject instead of CStr.
                Return PutObject(GetObject(inputValues(2)).Parent)
            Case 18 'Text
                Return CStr(GetObject(inputValues(2)).Text)
            Case 19 'Text
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 20 'Width
                Return CStr(GetObject(inputValues(2)).Width)
            Case 21 'Width
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"
            Case 22 'Height
                Return CStr(GetObject(inputValues(2)).Height)
            Case 23 'Height
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"
            Case 24 'ScreenLeft
                Return CStr(GetObject(inputValues(2)).ScreenLeft)
            Case 25 'ScreenLeft
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"
            Case 26 'ScreenTop
                Return CStr(GetObject(inputValues(2)).ScreenTop)
            Case 27 'ScreenTop
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"
            Case 28 'Tooltip
                Return CStr(GetObject(inputValues(2)).Tooltip)
            Case 29 'Tooltip
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 30 'Changeable
                Return CStr(GetObject(inputValues(2)).Changeable)
            Case 31 'Changeable
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 32 'Modified
                Return CStr(GetObject(inputValues(2)).Modified)
            Case 33 'Modified
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"
            Case 34 'IconName
                Return CStr(GetObject(inputValues(2)).IconName)
            Case 35 'IconName
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case 36 'AccTooltip
                Return CStr(GetObject(inputValues(2)).AccTooltip)
            Case 37 'AccTooltip
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"
            Case 38 'AccLabelCollection
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection)
            Case 39 'AccText
                Return CStr(GetObject(inputValues(2)).AccText)
            Case 40 'AccText
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"
            Case 41 'AccTextOnRequest
                Return CStr(GetObject(inputValues(2)).AccTextOnRequest)
            Case 42 'AccTextOnRequest
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"
            Case 43 'ParentFrame
                Return PutObject(GetObject(inputValues(2)).ParentFrame)
            Case 44 'MessageType
                Return CStr(GetObject(inputValues(2)).MessageType)
            Case 45 'MessageType
                ' MessageType, MessageId (47) and MessageNumber (49) are assigned the unconverted
                ' string, and any conversion is left to the late-bound property.
                GetObject(inputValues(2)).MessageType = inputValues(3)
                Return "0"
            Case 46 'MessageId
                Return CStr(GetObject(inputValues(2)).MessageId)
            Case 47 'MessageId
                GetObject(inputValues(2)).MessageId = inputValues(3)
                Return "0"
            Case 48 'MessageNumber
                Return CStr(GetObject(inputValues(2)).MessageNumber)
            Case 49 'MessageNumber
                GetObject(inputValues(2)).MessageNumber = inputValues(3)
                Return "0"
            Case 50 'MessageAsPopup
                Return CStr(GetObject(inputValues(2)).MessageAsPopup)
            Case 51 'MessageAsPopup
                ' CBool turns "False" or "0" into False and "True" or any nonzero number text into
                ' True; other text throws InvalidCastException.
                GetObject(inputValues(2)).MessageAsPopup = CBool(inputValues(3))
                Return "0"
        End Select
        ' As in the stage-control handler, an unknown selector reaches this line and returns "0",
        ' the same string as a successful setter.
        Return "0"
    End Function

End Module
