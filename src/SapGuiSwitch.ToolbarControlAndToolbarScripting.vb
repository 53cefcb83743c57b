' Routes string-encoded commands to toolbar objects that SapGuiController resolves by key and
' returns each outcome as a string. Both functions share one input layout: inputValues(1) is a
' numeric operation code, inputValues(2) is the key passed to SapGuiController.GetObject, and any
' later elements are the operation's arguments. The two functions number the same operations
' differently, so code 1 here means PressButton but 17 there. Actions and property writes answer
' "0", and getters return the member's value converted to String by the function's return type.
Partial Module SapGuiSwitch
    ''' <summary>
    ''' Serves the property getters and setters alongside the button and menu calls; it reads
    ''' inputValues(0) nowhere, so callers may put anything there.
    ''' </summary>
    Public Function callISapToolbarControlTarget(ByVal inputValues() As String) As String
        ' CInt throws on a code that is not numeric text, while a numeric code with no Case falls
        ' to Case Else; a fractional code is rounded first, so "5.5" becomes 6 and runs
        ' GetButtonId.
        Select Case CInt(inputValues(1))
            Case 1
                ' For inputValues {any, "1", key, "btn"} the object under key gets
                ' PressButton("btn"), and "0" comes back.
                SapGuiController.GetObject(inputValues(2)).PressButton(inputValues(3))
                Return "0"

            Case 2
                SapGuiController.GetObject(inputValues(2)).PressContextButton(inputValues(3))
                Return "0"

            Case 3
                SapGuiController.GetObject(inputValues(2)).SelectMenuItem(inputValues(3))
                Return "0"

            Case 4
                ' The position arrives as text and is converted with CInt before the call, so "3"
                ' becomes the integer 3; each indexed getter below relies on the same conversion.
                Return SapGuiController.GetObject(inputValues(2)).GetMenuItemIdFromPosition(CInt(inputValues(3)))

            Case 5
                SapGuiController.GetObject(inputValues(2)).SelectMenuItemByText(inputValues(3))
                Return "0"

            Case 6
                Return SapGuiController.GetObject(inputValues(2)).GetButtonId(CInt(inputValues(3)))

            Case 7
                Return SapGuiController.GetObject(inputValues(2)).GetButtonIcon(CInt(inputValues(3)))

            Case 8
                Return SapGuiController.GetObject(inputValues(2)).GetButtonType(CInt(inputValues(3)))

            Case 9
                ' The Boolean result becomes "True" or "False" text through the String return
                ' type, not "1" or "0".
                Return SapGuiController.GetObject(inputValues(2)).GetButtonEnabled(CInt(inputValues(3)))

            Case 10
                Return SapGuiController.GetObject(inputValues(2)).GetButtonText(CInt(inputValues(3)))

            Case 11
                Return SapGuiController.GetObject(inputValues(2)).GetButtonChecked(CInt(inputValues(3)))

            Case 12
                Return SapGuiController.GetObject(inputValues(2)).GetButtonTooltip(CInt(inputValues(3)))
            Case 13
                Return SapGuiController.GetObject(inputValues(2)).Name
            Case 14
                ' Each setter case writes inputValues(3) to the resolved object and answers "0",
                ' the same answer an unknown code gets.
                SapGuiController.GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 15
                Return SapGuiController.GetObject(inputValues(2)).Type
            Case 16
                SapGuiController.GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 17
                Return SapGuiController.GetObject(inputValues(2)).SubType
            Case 18
                SapGuiController.GetObject(inputValues(2)).SubType = inputValues(3)
                Return "0"
            Case 19
                Return SapGuiController.GetObject(inputValues(2)).Id
            Case 20
                SapGuiController.GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 21
                Return SapGuiController.GetObject(inputValues(2)).Text
            Case 22
                SapGuiController.GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 23
                Return SapGuiController.GetObject(inputValues(2)).Tooltip
            Case 24
                SapGuiController.GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 25
                Return SapGuiController.GetObject(inputValues(2)).Changeable
            Case 26
                ' CBool accepts "True" or "False" and numeric text, so "0" sets False and "1" or
                ' "-1" sets True.
                SapGuiController.GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 27
                Return SapGuiController.GetObject(inputValues(2)).ButtonCount
            Case 28
                ' The count is converted with CInt before it is assigned.
                SapGuiController.GetObject(inputValues(2)).ButtonCount = CInt(inputValues(3))
                Return "0"
            Case Else
                ' An unrecognized operation code does no work but answers "0" exactly like a
                ' successful action.
                Return "0"
        End Select
    End Function

    ''' <summary>
    ''' Serves the control and notification calls plus a mostly read-only set of properties, and the
    ''' button codes here are shifted relative to callISapToolbarControlTarget.
    ''' </summary>
    Public Function callISAPToolbarScripting(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            Case 1
                ' The argument goes through SapGuiController.ValueOf rather than being passed as
                ' raw text.
                SapGuiController.GetObject(inputValues(2)).Control(SapGuiController.ValueOf(inputValues(3)))
                Return "0"

            Case 2
                ' Both arguments are converted with CInt, so inputValues must hold at least five
                ' elements or the indexing throws.
                SapGuiController.GetObject(inputValues(2)).Notify(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"

            Case 3
                ' It needs six elements, with inputValues(4) converted by CBool and inputValues(5)
                ' resolved through ValueOf.
                SapGuiController.GetObject(inputValues(2)).NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), SapGuiController.ValueOf(inputValues(5)))
                Return "0"

            Case 4
                SapGuiController.GetObject(inputValues(2)).NotifyContainerSink(SapGuiController.ValueOf(inputValues(3)))
                Return "0"

            Case 5
                ' The DumpState result is passed to SapGuiController.PutObject, and PutObject's
                ' return value is what the caller gets.
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).DumpState(inputValues(3)))

            Case 6
                ' The two coordinates, inputValues(3) and inputValues(4), are converted with CInt
                ' in that order.
                Return SapGuiController.GetObject(inputValues(2)).HitTest(CInt(inputValues(3)), CInt(inputValues(4)))

            Case 7
                ' Like DumpState, the GetRect result goes through PutObject instead of being
                ' returned directly.
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).GetRect(inputValues(3)))

            Case 8
                Return SapGuiController.GetObject(inputValues(2)).IsReadOnlyCall(CInt(inputValues(3)))

            Case 9
                Return SapGuiController.GetObject(inputValues(2)).Name

            Case 10
                Return SapGuiController.GetObject(inputValues(2)).Type
            Case 11
                Return SapGuiController.GetObject(inputValues(2)).SubType
            Case 12
                Return SapGuiController.GetObject(inputValues(2)).Id
            Case 13
                Return SapGuiController.GetObject(inputValues(2)).Text
            Case 14
                ' Text is the only property this function writes; Name through Changeable are
                ' read-only here.
                SapGuiController.GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 15
                Return SapGuiController.GetObject(inputValues(2)).Tooltip
            Case 16
                Return SapGuiController.GetObject(inputValues(2)).Changeable
            Case 17
                SapGuiController.GetObject(inputValues(2)).PressButton(inputValues(3))
                Return "0"

            Case 18
                SapGuiController.GetObject(inputValues(2)).PressContextButton(inputValues(3))
                Return "0"

            Case 19
                SapGuiController.GetObject(inputValues(2)).SelectMenuItem(inputValues(3))
                Return "0"

            Case 20
                Return SapGuiController.GetObject(inputValues(2)).GetMenuItemIdFromPosition(CInt(inputValues(3)))

            Case 21
                SapGuiController.GetObject(inputValues(2)).SelectMenuItemByText(inputValues(3))
                Return "0"

            Case 22
                ' ButtonCount is code 22 here but 27 in the other function, and the indexed button
                ' getters follow it as 23 to 29.
                Return SapGuiController.GetObject(inputValues(2)).ButtonCount

            Case 23
                Return SapGuiController.GetObject(inputValues(2)).GetButtonId(CInt(inputValues(3)))

            Case 24
                Return SapGuiController.GetObject(inputValues(2)).GetButtonIcon(CInt(inputValues(3)))

            Case 25
                Return SapGuiController.GetObject(inputValues(2)).GetButtonType(CInt(inputValues(3)))

            Case 26
                Return SapGuiController.GetObject(inputValues(2)).GetButtonEnabled(CInt(inputValues(3)))

            Case 27
                Return SapGuiController.GetObject(inputValues(2)).GetButtonText(CInt(inputValues(3)))

            Case 28
                Return SapGuiController.GetObject(inputValues(2)).GetButtonChecked(CInt(inputValues(3)))

            Case 29
                Return SapGuiController.GetObject(inputValues(2)).GetButtonTooltip(CInt(inputValues(3)))
            Case Else
                ' Unknown codes return "0" without touching any object.
                Return "0"
        End Select
    End Function

End Module
