' Dispatches one call on a remote-controlled window object, driven entirely by an array of
' strings. inputValues(1) selects the member to invoke, inputValues(2) is handed to GetObject to
' obtain the target, and the later elements are its arguments. Arguments are converted with CInt
' or CBool as each member needs. Any object a member returns is passed through PutObject so the
' caller gets a string back rather than the object. Every branch produces a String: actions and
' property writes answer "0", and reads return their value converted to text.
Partial Module SapGuiSwitch
    ''' <summary>
    ''' inputValues(0) is never read here. The array must reach the highest index the chosen case
    ''' uses, for example index 6 for MoveWindow, or the lookup throws IndexOutOfRangeException.
    ''' </summary>
    Public Function callISapModalWindowTarget(ByVal inputValues() As String) As String
        ' CInt throws InvalidCastException on non-numeric text and rounds fractional text to even,
        ' so "2.5" selects case 2.
        Select Case CInt(inputValues(1))
            Case 1 'SetFocus
                ' Members with no result answer the fixed "0", so the caller cannot tell success
                ' from a no-op.
                GetObject(inputValues(2)).SetFocus()
                Return "0"
            Case 2 'Visualize
                ' Cases 2 and 3 share one member name. Case 2 passes a third argument through
                ' ValueOf, and case 3 omits it. Cases 4 and 5 pair up the same way.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))
            Case 3 'Visualize
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))
            Case 4 'FindById
                ' The found element is not returned directly. PutObject turns it into the string
                ' handed back, and a later call can presumably resolve that string with GetObject.
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))
            Case 5 'FindById
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))
            Case 6 'FindByName
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))
            Case 7 'FindByNameEx
                ' The Ex variants take a numeric second argument, so inputValues(4) must be
                ' integer text, whereas FindByName passes it as a plain string.
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 8 'FindAllByName
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))
            Case 9 'FindAllByNameEx
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 10 'IsVKeyAllowed
                ' A non-string result such as a Boolean is implicitly converted to its text form,
                ' for example "True".
                Return GetObject(inputValues(2)).IsVKeyAllowed(CInt(inputValues(3)))
            Case 11 'SendVKey
                GetObject(inputValues(2)).SendVKey(CInt(inputValues(3)))
                Return "0"
            Case 12 'MoveWindow
                ' The four integers are taken in array order, elements 3 through 6, and passed
                ' positionally to MoveWindow.
                GetObject(inputValues(2)).MoveWindow(CInt(inputValues(3)), CInt(inputValues(4)), CInt(inputValues(5)), CInt(inputValues(6)))
                Return "0"
            Case 13 'Iconify
                GetObject(inputValues(2)).Iconify()
                Return "0"
            Case 14 'Restore
                GetObject(inputValues(2)).Restore()
                Return "0"
            Case 15 'Maximize
                GetObject(inputValues(2)).Maximize()
                Return "0"
            Case 16 'HardCopy
                Return GetObject(inputValues(2)).HardCopy(inputValues(3))
            Case 17 'Close
                GetObject(inputValues(2)).Close()
                Return "0"
            Case 18 'ShowMessageBox
                ' Two strings and two integers are taken from elements 3 to 6, and the member's
                ' result is returned as text.
                Return GetObject(inputValues(2)).ShowMessageBox(inputValues(3), inputValues(4), CInt(inputValues(5)), CInt(inputValues(6)))
            Case 19 'Name property read
                Return GetObject(inputValues(2)).Name
            Case 20 'Name property write
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 21 'Type property read
                Return GetObject(inputValues(2)).Type
            Case 22 'Type property write
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 23 'TypeAsNumber property read
                Return GetObject(inputValues(2)).TypeAsNumber
            Case 24 'TypeAsNumber property write
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 25 'ContainerType read
                Return GetObject(inputValues(2)).ContainerType
            Case 26 'ContainerType write
                ' CBool accepts "True" or "False" in any case, as well as numeric text in which
                ' any non-zero value such as "1" counts as True. Other text throws.
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 27 'Id read
                Return GetObject(inputValues(2)).Id
            Case 28 'Id write
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 29 'Parent read
                ' Parent, like Children, SystemFocus and GuiFocus below, yields an object and so
                ' is routed through PutObject.
                Return PutObject(GetObject(inputValues(2)).Parent)
            Case 30 'Text read
                Return GetObject(inputValues(2)).Text
            Case 31 'Text write
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 32 'Width read
                Return GetObject(inputValues(2)).Width
            Case 33 'Width write
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"
            Case 34 'Height read
                Return GetObject(inputValues(2)).Height
            Case 35 'Height write
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"
            Case 36 'ScreenLeft read
                Return GetObject(inputValues(2)).ScreenLeft
            Case 37 'ScreenLeft write
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"
            Case 38 'ScreenTop read
                Return GetObject(inputValues(2)).ScreenTop
            Case 39 'ScreenTop write
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"
            Case 40 'WorkingPaneWidth read
                Return GetObject(inputValues(2)).WorkingPaneWidth
            Case 41 'WorkingPaneWidth write
                GetObject(inputValues(2)).WorkingPaneWidth = CInt(inputValues(3))
                Return "0"
            Case 42 'WorkingPaneHeight read
                Return GetObject(inputValues(2)).WorkingPaneHeight
            Case 43 'WorkingPaneHeight write
                GetObject(inputValues(2)).WorkingPaneHeight = CInt(inputValues(3))
                Return "0"
            Case 44 'Tooltip read
                Return GetObject(inputValues(2)).Tooltip
            Case 45 'Tooltip write
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 46 'Changeable read
                Return GetObject(inputValues(2)).Changeable
            Case 47 'Changeable write
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 48 'Modified read
                Return GetObject(inputValues(2)).Modified
            Case 49 'Modified write
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"
            Case 50 'IconName read
                Return GetObject(inputValues(2)).IconName
            Case 51 'IconName write
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case 52 'ElementVisualizationMode read
                Return GetObject(inputValues(2)).ElementVisualizationMode
            Case 53 'ElementVisualizationMode write
                GetObject(inputValues(2)).ElementVisualizationMode = CBool(inputValues(3))
                Return "0"
            Case 54 'Children read
                ' The whole collection is handed to PutObject as one value rather than element by
                ' element.
                Return PutObject(GetObject(inputValues(2)).Children)
            Case 55 'Iconic read
                Return GetObject(inputValues(2)).Iconic
            Case 56 'Iconic write
                GetObject(inputValues(2)).Iconic = CBool(inputValues(3))
                Return "0"
            Case 57 'Handle read
                Return GetObject(inputValues(2)).Handle
            Case 58 'Handle write
                ' A handle written through this path must fit in an Int32, or CInt raises an
                ' overflow.
                GetObject(inputValues(2)).Handle = CInt(inputValues(3))
                Return "0"
            Case 59 'SystemFocus
                Return PutObject(GetObject(inputValues(2)).SystemFocus)
            Case 60 'GuiFocus
                Return PutObject(GetObject(inputValues(2)).GuiFocus)
            ' An unrecognised selector falls here and returns "0" without touching any object,
            ' which is indistinguishable from a successful action.
            Case Else
                Return "0"
        End Select
    End Function
End Module
