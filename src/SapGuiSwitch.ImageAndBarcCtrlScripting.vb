Option Strict Off
Option Explicit On

Partial Module SapGuiSwitch

    ''' <summary>
    ''' Late-bound dispatch for image controls, relying on Option Strict Off. Element 1 is the
    ''' action number, element 2 names the control for GetObject, and elements 3 and up are the
    ''' action's arguments. Missing elements raise IndexOutOfRangeException, and a member the
    ''' control lacks fails only at run time.
    ''' </summary>
    Public Function callIImageCtrlScripting(ByVal inputValues() As String) As String

        ' CInt rounds to even, so "2.5" selects case 2 and "3.5" selects case 4. Non-numeric text
        ' throws InvalidCastException. The numbers are the protocol callers send, so renumbering a
        ' case breaks them.
        Select Case CInt(inputValues(1))

            Case 1 'Control' method with inputparameters and without return value.
                ' The control is looked up again on every request, and nothing is kept between
                ' calls.
                GetObject(inputValues(2)).Control(ValueOf(inputValues(3)))
                callIImageCtrlScripting = "0"

            Case 2 'Notify' method with inputparameters and without return value.
                GetObject(inputValues(2)).Notify(CInt(inputValues(3)), CInt(inputValues(4)))
                callIImageCtrlScripting = "0"

            Case 3 'NotifyControlEvent' method with inputparameters and without return value.
                ' CBool accepts "True", "False" or numeric text, where "0" gives False and any
                ' other number True. Other text throws.
                GetObject(inputValues(2)).NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), ValueOf(inputValues(5)))
                callIImageCtrlScripting = "0"

            Case 4 'NotifyContainerSink' method with inputparameters and without return value.
                GetObject(inputValues(2)).NotifyContainerSink(ValueOf(inputValues(3)))
                callIImageCtrlScripting = "0"

            Case 5 'DumpState' method with inputparameters and return value.
                ' Object results go through PutObject rather than CStr.
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))

            Case 6 'HitTest' method with inputparameters and return value.
                ' A hit-test result of 0 comes back as "0", the same text the actions without a
                ' return value send.
                Return CStr(GetObject(inputValues(2)).HitTest(CInt(inputValues(3)), CInt(inputValues(4))))

            Case 7 'GetRect' method with inputparameters and return value.
                Return PutObject(GetObject(inputValues(2)).GetRect(inputValues(3)))

            Case 8 'IsReadOnlyCall' method with inputparameters and return value.
                Return CStr(GetObject(inputValues(2)).IsReadOnlyCall(CInt(inputValues(3))))

            Case 9 'Name' of control.
                Return CStr(GetObject(inputValues(2)).Name)

            Case 10 'Type of control.
                Return CStr(GetObject(inputValues(2)).Type)

            Case 11 'SubType of control.
                Return CStr(GetObject(inputValues(2)).SubType)

            Case 12 'Id of control.
                Return CStr(GetObject(inputValues(2)).Id)

            Case 13 'Text of control.
                Return CStr(GetObject(inputValues(2)).Text)

            Case 14 'Text of control.
                GetObject(inputValues(2)).Text = inputValues(3)
                callIImageCtrlScripting = "0"

            Case 15 'Tooltip of control.
                Return CStr(GetObject(inputValues(2)).Tooltip)

            Case 16 'Changeable of control.
                ' Booleans come back as "True" or "False".
                Return CStr(GetObject(inputValues(2)).Changeable)

            Case 17 'Click' method without inputparameters and return value.
                GetObject(inputValues(2)).Click()
                callIImageCtrlScripting = "0"

            Case 18 'DoubleClick' method without inputparameters and return value.
                GetObject(inputValues(2)).DoubleClick()
                callIImageCtrlScripting = "0"

            Case 19 'ClickPictureArea' method with inputparameters and without return value.
                GetObject(inputValues(2)).ClickPictureArea(CInt(inputValues(3)), CInt(inputValues(4)))
                callIImageCtrlScripting = "0"

            Case 20 'DoubleClickPictureArea' method with inputparameters and without return value.
                GetObject(inputValues(2)).DoubleClickPictureArea(CInt(inputValues(3)), CInt(inputValues(4)))
                callIImageCtrlScripting = "0"

            Case 21 'ClickControlArea' method with inputparameters and without return value.
                GetObject(inputValues(2)).ClickControlArea(CInt(inputValues(3)), CInt(inputValues(4)))
                callIImageCtrlScripting = "0"

            Case 22 'DoubleClickControlArea' method with inputparameters and without return value.
                GetObject(inputValues(2)).DoubleClickControlArea(CInt(inputValues(3)), CInt(inputValues(4)))
                callIImageCtrlScripting = "0"

            Case 23 'ContextMenu' method with inputparameters and without return value.
                GetObject(inputValues(2)).ContextMenu(CInt(inputValues(3)), CInt(inputValues(4)))
                callIImageCtrlScripting = "0"

            Case 24 'SelectContextMenuItem' method with inputparameters and without return value.
                GetObject(inputValues(2)).SelectContextMenuItem(inputValues(3))
                callIImageCtrlScripting = "0"

            Case 25 'DisplayMode of control.
                Return CStr(GetObject(inputValues(2)).DisplayMode)

            Case 26 'Icon of control.
                Return CStr(GetObject(inputValues(2)).Icon)

            Case 27 'Url of control.
                Return CStr(GetObject(inputValues(2)).Url)

            ' Unknown action numbers return "0" and do nothing, which looks the same to the caller
            ' as a completed action.
            Case Else
                callIImageCtrlScripting = "0"

        End Select

    End Function

    ''' <summary>
    ''' Same layout as callIImageCtrlScripting for bar-chart controls. Cases 1 to 16 match, but from
    ''' 17 on the same number means a different action, so callers must pick the function by control
    ''' kind.
    ''' </summary>
    Public Function callISapBarcCtrlScripting(ByVal inputValues() As String) As String

        Select Case CInt(inputValues(1))

            Case 1 'Control' method with inputparameters and without return value.
                GetObject(inputValues(2)).Control(ValueOf(inputValues(3)))
                callISapBarcCtrlScripting = "0"

            Case 2 'Notify' method with inputparameters and without return value.
                GetObject(inputValues(2)).Notify(CInt(inputValues(3)), CInt(inputValues(4)))
                callISapBarcCtrlScripting = "0"

            Case 3 'NotifyControlEvent' method with inputparameters and without return value.
                GetObject(inputValues(2)).NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), ValueOf(inputValues(5)))
                callISapBarcCtrlScripting = "0"

            Case 4 'NotifyContainerSink' method with inputparameters and without return value.
                GetObject(inputValues(2)).NotifyContainerSink(ValueOf(inputValues(3)))
                callISapBarcCtrlScripting = "0"

            Case 5 'DumpState' method with inputparameters and return value.
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))

            Case 6 'HitTest' method with inputparameters and return value.
                Return CStr(GetObject(inputValues(2)).HitTest(CInt(inputValues(3)), CInt(inputValues(4))))

            Case 7 'GetRect' method with inputparameters and return value.
                Return PutObject(GetObject(inputValues(2)).GetRect(inputValues(3)))

            Case 8 'IsReadOnlyCall' method with inputparameters and return value.
                Return CStr(GetObject(inputValues(2)).IsReadOnlyCall(CInt(inputValues(3))))

            Case 9 'Name' of control.
                Return CStr(GetObject(inputValues(2)).Name)

            Case 10 'Type of control.
                Return CStr(GetObject(inputValues(2)).Type)

            Case 11 'SubType of control.
                Return CStr(GetObject(inputValues(2)).SubType)

            Case 12 'Id of control.
                Return CStr(GetObject(inputValues(2)).Id)

            Case 13 'Text of control.
                Return CStr(GetObject(inputValues(2)).Text)

            Case 14 'Text of control.
                GetObject(inputValues(2)).Text = inputValues(3)
                callISapBarcCtrlScripting = "0"

            Case 15 'Tooltip of control.
                Return CStr(GetObject(inputValues(2)).Tooltip)

            Case 16 'Changeable of control.
                Return CStr(GetObject(inputValues(2)).Changeable)

            ' Unlike case 17 in the image function, this sends data and does not click.
            Case 17 'SendData' method with inputparameters and void return value.
                GetObject(inputValues(2)).SendData(inputValues(3))
                callISapBarcCtrlScripting = "0"

            Case 18 'ChartCount of control.
                Return CStr(GetObject(inputValues(2)).ChartCount)

            Case 19 'GridCount' method with inputparameter(s) and return value.
                ' The counts and contents from here on take their first argument as a chart index.
                ' Each index goes through CInt, so the rounding and exceptions noted for the
                ' action number apply.
                Return CStr(GetObject(inputValues(2)).GridCount(CInt(inputValues(3))))

            Case 20 'BarCount' method with inputparameter(s) and return value.
                Return CStr(GetObject(inputValues(2)).BarCount(CInt(inputValues(3))))

            Case 21 'LinkCount' method with inputparameter(s) and return value.
                Return CStr(GetObject(inputValues(2)).LinkCount(CInt(inputValues(3))))

            Case 22 'GetGridLineContent' method with inputparameters and return value.
                Return CStr(GetObject(inputValues(2)).GetGridLineContent(CInt(inputValues(3)), CInt(inputValues(4)), _
                                                                          CInt(inputValues(5))))

            Case 23 'GetBarContent' method with inputparameters and return value.
                Return CStr(GetObject(inputValues(2)).GetBarContent(CInt(inputValues(3)), CInt(inputValues(4)), _
                                                                      CInt(inputValues(5))))

            ' Unknown action numbers return "0" here too.
            Case Else
                callISapBarcCtrlScripting = "0"

        End Select

    End Function

End Module
