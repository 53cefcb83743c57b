' Dispatches numbered operation requests, passed as string arrays, onto scripting objects for many
' GUI object kinds and one calendar control. Every function reads the same layout: element 1 is an
' operation code turned into an integer, element 2 identifies the target object resolved through
' GetObject, and later elements carry the arguments. The listener functions use code 1 to attach
' and code 2 to detach the object named by element 3 as an event listener, while most of the other
' functions have no cases yet. Every function answers with a string: "0" when the call yields no
' value or the code matches no case, and otherwise the member's value, either converted to a
' string or passed through PutObject.
Partial Module SapGuiSwitch

    ''' <summary>
    ''' Attaches or detaches a control-scripting events listener on a toolbar control. Element 2 is
    ''' the control and element 3 is the listener, and both are looked up by GetObject before the
    ''' call.
    ''' </summary>
    Function callGuiCtrlToolbar(ByVal inputValues() As String) As String
        ' CInt rounds and does not truncate, so a code of "1.5" becomes 2 (banker's rounding) and
        ' selects RemoveListener. A non-numeric code throws before any object is touched.
        Select Case CInt(inputValues(1))
            Case 1 ' AddListener
                ' The member name is only resolved when the call runs, so an object without
                ' add_IControlScriptingEventsListener fails here rather than at build time.
                GetObject(inputValues(2)). _
                    add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return "0"
            Case 2 ' RemoveListener
                GetObject(inputValues(2)). _
                    remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return "0"

        End Select

        ' Codes other than 1 and 2 fall through to this line and return the same "0" as a
        ' successful call. A caller therefore cannot tell an unknown code from a completed one.
        Return "0"
    End Function
    ''' <summary>
    ''' Does the same as callGuiCtrlToolbar for tree controls and uses the same listener interface
    ''' methods, so the two functions must keep the same codes.
    ''' </summary>
    Function callGuiCtrlTree(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            Case 1 ' AddListener
                GetObject(inputValues(2)). _
                    add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return "0"
            Case 2 ' RemoveListener
                GetObject(inputValues(2)).remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return "0"
        End Select

        Return "0"
    End Function
    ''' <summary>
    ''' Follows the same two-code listener pattern as the toolbar and tree functions, but calls the
    ''' 2D web viewer's own listener interface.
    ''' </summary>
    Function callGuiCtrlWebViewer2D(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            Case 1 ' AddListener
                GetObject(inputValues(2)). _
                    add_IWebViewer2DScriptingEventsListener(GetObject(inputValues(3)))
                Return "0"
            Case 2 ' RemoveListener
                GetObject(inputValues(2)). _
                    remove_IWebViewer2DScriptingEventsListener(GetObject(inputValues(3)))
                Return "0"
        End Select

        Return "0"
    End Function
    ''' <summary>
    ''' Follows the same two-code listener pattern for the 3D viewer. The member names here use the
    ''' casing "Webviewer3D", unlike the 2D function.
    ''' </summary>
    Function callGuiCtrlWebViewer3D(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            Case 1 ' AddListener
                GetObject(inputValues(2)). _
                    add_IWebviewer3DScriptingEventsListener(GetObject(inputValues(3)))
                Return "0"
            Case 2 ' RemoveListener
                GetObject(inputValues(2)). _
                    remove_IWebviewer3DScriptingEventsListener(GetObject(inputValues(3)))
                Return "0"
        End Select

        Return "0"
    End Function
    ''' <summary>
    ''' Like the many empty dispatchers that follow, this one still converts element 1 with CInt. A
    ''' missing or non-numeric code therefore throws, while any numeric code returns "0" without
    ''' touching an object.
    ''' </summary>
    Function callGuiCustomControl(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiDialogShell(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiErrorType(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiEventType(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiFrameWindow(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiGOSShell(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiGridView(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiHTMLViewer(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiLabel(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiMagicDispIDs(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiMainWindow(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiMenu(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiMenubar(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiMessageBoxOption(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiMessageBoxResult(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiMessageBoxType(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiModalWindow(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiOfficeIntegration(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiOkCodeField(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiPasswordField(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiPicture(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiRadioButton(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiScrollbar(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiScrollbarType(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiScrollContainer(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    ''' <summary>
    ''' Uses the same code 1 and code 2 layout as the control listeners, but calls the session's
    ''' addISapSessionEventsListener and removeISapSessionEventsListener, whose names have no
    ''' underscore.
    ''' </summary>
    Function callGuiSession(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            Case 1 ' AddListener
                GetObject(inputValues(2)). _
                    addISapSessionEventsListener(GetObject(inputValues(3)))
                Return "0"
            Case 2 ' RemoveListener
                GetObject(inputValues(2)). _
                    removeISapSessionEventsListener(GetObject(inputValues(3)))
                Return "0"
        End Select

        Return "0"
    End Function
    Function callGuiSessionInfo(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiShell(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiSimpleContainer(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiStatusbar(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiTab(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiTableColumn(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiTableControl(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiTableRow(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiTableSelectionType(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiTabStrip(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiTextedit(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiTextField(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiTitlebar(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiToolbar(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiToolbarControl(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiTree(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiUserArea(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiUtils(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiVComponent(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    Function callGuiVContainer(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
        End Select

        Return "0"
    End Function
    ''' <summary>
    ''' Maps 26 codes onto calendar members. Method calls with no result return "0", properties are
    ''' read directly and converted to String, and object results go through PutObject. Where a
    ''' property can be written, its read code is followed by its write code (13/14, 17/18, 19/20,
    ''' 21/22, 23/24).
    ''' </summary>
    Function callICalendarScripting(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            ' Element 3 goes through ValueOf rather than being passed as raw text, unlike the
            ' string arguments of cases 14 and 26.
            Case 1 'Control
                GetObject(inputValues(2)). _
                    Control(ValueOf(inputValues(3)))
                Return "0"
            ' Both Notify arguments are converted with CInt, so elements 3 and 4 must be numeric
            ' strings or the call throws.
            Case 2 'Notify
                GetObject(inputValues(2)). _
                    Notify(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"
            ' Element 4 is converted with CBool, which accepts "True"/"False" as well as numeric
            ' text, so "0" gives False and any other number gives True.
            Case 3 'NotifyControlEvent
                GetObject(inputValues(2)). _
                    NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), ValueOf(inputValues(5)))
                Return "0"
            Case 4 'NotifyContainerSink
                GetObject(inputValues(2)). _
                    NotifyContainerSink(ValueOf(inputValues(3)))
                Return "0"
            ' DumpState and GetRect (case 7) return objects, so their results go through PutObject
            ' and the caller receives PutObject's string instead of the object itself.
            Case 5 'DumpState
                Return PutObject(GetObject(inputValues(2)). _
                    DumpState(inputValues(3)))
            ' HitTest's return value is handed straight back and implicitly converted to the
            ' function's String result.
            Case 6 'HitTest
                Return GetObject(inputValues(2)). _
                    HitTest(CInt(inputValues(3)), CInt(inputValues(4)))
            Case 7 'GetRect
                Return PutObject(GetObject(inputValues(2)). _
                    GetRect(inputValues(3)))
            ' A Boolean result such as this one or Changeable (case 16) comes back as the text
            ' "True" or "False", not "0"/"1".
            Case 8 'IsReadOnlyCall
                Return GetObject(inputValues(2)). _
                    IsReadOnlyCall(CInt(inputValues(3)))
            ' Cases 9 to 13 and 15 are read-only property fetches. They take no arguments beyond
            ' the object in element 2.
            Case 9 'Name
                Return GetObject(inputValues(2)). _
                    Name
            Case 10 'Type
                Return GetObject(inputValues(2)). _
                    Type
            Case 11 'SubType
                Return GetObject(inputValues(2)). _
                    SubType
            Case 12 'Id
                Return GetObject(inputValues(2)). _
                    Id
            Case 13 'Text
                Return GetObject(inputValues(2)). _
                    Text
            ' This write form of Text assigns element 3 unchanged. The comment label repeats the
            ' read case, so the code number is what tells the two apart.
            Case 14 'Text
                GetObject(inputValues(2)). _
                    Text = inputValues(3)
                Return "0"
            Case 15 'Tooltip
                Return GetObject(inputValues(2)). _
                    Tooltip
            Case 16 'Changeable
                Return GetObject(inputValues(2)). _
                    Changeable
            Case 17 'FocusDate
                Return GetObject(inputValues(2)). _
                    FocusDate
            Case 18 'FocusDate
                ' The date is assigned as the raw string from element 3. Any parsing or validation
                ' is left to the calendar object.
                GetObject(inputValues(2)). _
                    FocusDate = inputValues(3)
                Return "0"
            Case 19 'FirstVisibleDate
                Return GetObject(inputValues(2)). _
                    FirstVisibleDate
            Case 20 'FirstVisibleDate
                GetObject(inputValues(2)). _
                    FirstVisibleDate = inputValues(3)
                Return "0"
            ' SelectionInterval and CalcInterval (cases 21 to 24) use the same read/write pairing
            ' as the date properties and also pass element 3 through as text.
            Case 21 'SelectionInterval
                Return GetObject(inputValues(2)).SelectionInterval
            Case 22 'SelectionInterval
                GetObject(inputValues(2)).SelectionInterval = inputValues(3)
                Return "0"
            Case 23 'CalcInterval
                Return GetObject(inputValues(2)). _
                    CalcInterval
            Case 24 'CalcInterval
                GetObject(inputValues(2)). _
                    CalcInterval = inputValues(3)
                Return "0"
            ' This case reads six elements beyond the code: the object, three integers (elements 3
            ' to 5) and two strings (elements 6 and 7). The array must therefore hold at least
            ' eight entries, or indexing throws.
            Case 25 'ContextMenu
                GetObject(inputValues(2)). _
                    ContextMenu(CInt(inputValues(3)), CInt(inputValues(4)), _
                    CInt(inputValues(5)), inputValues(6), inputValues(7))
                Return "0"
            ' Element 3 is passed unchanged as the identifier of the menu item to select.
            Case 26 'SelectContextMenuItem
                GetObject(inputValues(2)). _
                    SelectContextMenuItem(inputValues(3))
                Return "0"
        End Select

        ' Calendar codes outside 1 to 26 reach this line and return "0" without any call on the
        ' object.
        Return "0"
    End Function
End Module
