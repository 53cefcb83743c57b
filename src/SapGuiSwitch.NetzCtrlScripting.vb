' Dispatches a string-encoded request to one member of a control object, choosing the member by a
' numeric code. The caller passes an array in which element 1 selects the operation and element 2
' identifies the target handed to GetObject. Later elements carry the arguments, each converted
' with CInt, CBool or ValueOf, or passed unchanged, to suit the member being called. Calls that
' produce no value return "0". Getters return the member's value as the function's String result,
' and the DumpState and GetRect results go through PutObject first. An unrecognised code also
' yields "0", so a caller cannot tell it apart from a successful action by the result alone.
Partial Module SapGuiSwitch

    ''' <summary>
    ''' The array must reach the highest index that the selected case reads: index 2 for the
    ''' property getters, 3 or 4 for most calls, and 5 for NotifyControlEvent. A shorter array
    ''' throws IndexOutOfRangeException before any member is called. Element 0 is never read here.
    ''' </summary>
    Public Function callISapNetzCtrlScripting(ByVal inputValues() As String) As String
        ' CInt parses the code text and rounds it, so "6" selects HitTest and "2.5" rounds to 2
        ' and selects Notify. Non-numeric text throws InvalidCastException before any case runs.
        Select Case CInt(inputValues(1))

               '  1 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
               '  TYP 1
            Case 1       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_Control 50762540
                '  "0"
                GetObject(inputValues(2)).Control(ValueOf(inputValues(3)))
                ' Whatever Control returns is discarded. The fixed "0" only confirms that the call
                ' did not throw.
                Return "0"


                '  2 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 2
            Case 2       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_Notify 50762540 100 100
                '  "0"
                GetObject(inputValues(2)).Notify(CInt(inputValues(3)), CInt(inputValues(4)))
                ' Both integers are converted before Notify runs, so a non-numeric argument throws
                ' and the control never receives a partial call.
                Return "0"


                '  3 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 3
            Case 3       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_NotifyControlEvent 50762540 572 False 21
                '  "0"
                GetObject(inputValues(2)).NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), ValueOf(inputValues(5)))
                ' CBool accepts "True" or "False", and also numeric text where "0" becomes False
                ' and any other number becomes True. Other text throws InvalidCastException. As in
                ' cases 1 and 4, the last argument goes through ValueOf rather than being passed
                ' as raw text.
                Return "0"


                '  4 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 4
            Case 4       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_NotifyContainerSink 50762540 21
                '  "0"
                GetObject(inputValues(2)).NotifyContainerSink(ValueOf(inputValues(3)))
                ' This follows the same pattern as case 1: a single ValueOf-converted argument,
                ' with any result from the call ignored.
                Return "0"


                '  5 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 5
            Case 5       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_dumpState 50762540 0x1
                '  0x2
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))


                '  6 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 6
            Case 6       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_HitTest 50762540 "2" "14"
                '  "2"
                Return GetObject(inputValues(2)).HitTest(CInt(inputValues(3)), CInt(inputValues(4)))


                '  7 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 7
            Case 7       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_GetRect 50762540 0x16
                '  ""0x2000"""
                Return PutObject(GetObject(inputValues(2)).GetRect(inputValues(3)))


                '  8 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 8
            Case 8       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_isReadOnlyCall 50762540 0x3
                '  "0"
                Return GetObject(inputValues(2)).IsReadOnlyCall(CInt(inputValues(3)))


                '  9 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 9
            Case 9       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_get_Name 50762540
                '  ""tree_control""
                Return GetObject(inputValues(2)).Name


                '  10 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 10
            Case 10       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_get_Type 50762540
                '  ""TREE_CONTROL""
                Return GetObject(inputValues(2)).Type


                '  11 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 11
            Case 11       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_get_SubType 50762540
                '  ""GPI_TREECONTROL""
                Return GetObject(inputValues(2)).SubType


                '  12 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 12
            Case 12       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_get_Id 50762540
                '  "50762540"
                Return GetObject(inputValues(2)).Id


                '  13 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 13
            Case 13       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_get_Text 50762540
                '  """"
                Return GetObject(inputValues(2)).Text


                '  14 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 14
            Case 14       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_set_Text 50762540 "2"
                '  "0"
                GetObject(inputValues(2)).Text = inputValues(3)
                ' The text is assigned exactly as received, with no conversion, so an empty
                ' element clears the text instead of failing.
                Return "0"


                '  15 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 15
            Case 15       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_get_Tooltip 50762540
                '  """"
                Return GetObject(inputValues(2)).Tooltip


                '  16 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 16
            Case 16       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_get_Changeable 50762540
                '  "True"
                Return GetObject(inputValues(2)).Changeable


                '  17 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 17
            Case 17       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControl_sendData 50762540 0x2000
                '  "0"
                GetObject(inputValues(2)).SendData(inputValues(3))
                ' SendData receives element 3 as an unconverted string, as DumpState and GetRect
                ' do. The getters above, such as Changeable, return their values through the
                ' String result type, so a Boolean comes back as "True" or "False".
                Return "0"


                '  18 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 18
            Case 18       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControlTreeControl_get_nodeCount 50762540
                '  "7"
                Return GetObject(inputValues(2)).NodeCount


                '  19 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 19
            Case 19       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControlTreeControl_get_linkCount 50762540
                '  "3"
                Return GetObject(inputValues(2)).LinkCount


                '  20 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 20
            Case 20       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControlTreeControl_getNodeContent 50762540 0x1 0x1
                '  ""0x40000"""
                Return GetObject(inputValues(2)).GetNodeContent(CInt(inputValues(3)), CInt(inputValues(4)))


                '  21 ISapNetzCtrlScripting() $IS_SAP_GUI_CTRL.UIScriptingControl ?
                '  TYP 21
            Case 21       '  $IS_SAP_GUI_CTRL.UIScriptingControl uiControlTreeControl_getLinkContent 50762540 0x2 0x2
                '  ""0x2000"""
                Return GetObject(inputValues(2)).GetLinkContent(CInt(inputValues(3)), CInt(inputValues(4)))

            ' This branch catches 0, negative codes and every code above 21.
            Case Else
                ' Returning "0" here matches the value that the action cases report on success.
                Return "0"
        End Select

    End Function

End Module
