Partial Module SapGuiSwitch


    ''' <summary>
    ''' Dispatches on the command number in inputValues(1) to a member of the object named by
    ''' inputValues(2), with arguments from index 3 on. All calls are late-bound, so a wrong member
    ''' name or argument count fails only at run time.
    ''' </summary>
    Public Function callISapGradpCtrlScripting(ByVal inputValues() As String) As String


        ' Non-numeric command text throws here before any object is looked up.
        Select Case CInt(inputValues(1))

            '1 Control (Call)
            '2 Methode
            'Methode Syntax= Control
            'Methode Parameter= inputValues(3) = Control
            Case 1
                GetObject(inputValues(2)).Control(ValueOf(inputValues(3)))
                Return "0"

            '2 Notify (Call)
            '3 Methode Syntax= Notify
            'Methode Parameter= inputValues(3) = RollAreaWidth, inputValues(4) = RollAreaHight
            Case 2

                ' Both sizes must be integer text, or CInt throws before Notify is called.
                GetObject(inputValues(2)).Notify(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"

                '3 NotifyControlEvent (Call)
                '4 Methode Syntax= NotifyControlEvent
                'Methode Parameter= inputValues(3) = Control, inputValues(4) = bAcc, inputValues(5) = varAccData
                'Methode Einschränkungen= varAccData = Nur Auslassen falls nicht vorhanden.
            Case 3
                ' CBool takes "True", "False" or numeric text. Any other text throws.
                GetObject(inputValues(2)).NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), ValueOf(inputValues(5)))
                Return "0"

            '4 NotifyContainerSink (Call)
            '5 Methode Syntax= NotifyContainerSink
            'Methode Parameter= inputValues(3) = Control
            Case 4
                GetObject(inputValues(2)).NotifyContainerSink(ValueOf(inputValues(3)))
                Return "0"

            '5 DumpState
            '6 Methode
            'Methode Syntax= VBArray(DumpState(WaitTime))
            'Variablen
            'RexxMsg Collection_Status_DumpState DumpState
            'RexxMsg Collection_Bool_DumpState DumpState.Exists

            'Methode Parameter= (Out) = WaitTime
            Case 5
                ' The wait time is passed as raw text, and late binding converts it at call time.
                ' The result goes back through PutObject rather than CStr.
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))

            '6 HitTest
            '7 Methode Syntax= HitTest
            'Methode Parameter= inputValues(3) = x, inputValues(4) = y (as interger)
            Case 6
                ' Coordinates must be integer text, e.g. "10" and "20".
                Return CStr(GetObject(inputValues(2)).HitTest(CInt(inputValues(3)), CInt(inputValues(4))))

            '7 GetRect
            '8 Methode
            'Methode Syntax= VBArray(GetRect(RollAreaWidth(Interger), RollAreaHeight(Interger)))
            'Variablen
            'RexxMsg Collection_Status_GetRect GetRect
            'RexxMsg Collection_RollAreaWidth_GetRect GetRect.left
            'RexxMsg Collection_RollAreaHeight_GetRect GetRect.top
            'RexxMsg Collection_RollAreaWidth+Width_GetRect GetRect.Width
            'RexxMsg Collection_RollAreaHeight+Height_GetRect GetRect.height

            'Methode Parameter= (Out) = BspEreich, x, y als Out 
            Case 7
                Return PutObject(GetObject(inputValues(2)).GetRect(inputValues(3)))

            '8 IsReadOnlyCall
            '9 Methode Syntax= IsReadOnlyCall
            'Methode Parameter= inputValues(3) = PositionToCheck
            Case 8
                Return CStr(GetObject(inputValues(2)).IsReadOnlyCall(CInt(inputValues(3))))

            '9 Name (Property)
            '10 Eigenschaft Syntax= Name
            Case 9
                Return CStr(GetObject(inputValues(2)).Name)

            '10 Type (Property)
            '11 Eigenschaft Syntax= Type
            Case 10
                Return CStr(GetObject(inputValues(2)).Type)

            '11 SubType (Property)
            '12 Eigenschaft Syntax= SubType
            Case 11
                Return CStr(GetObject(inputValues(2)).SubType)

            '12 Id (Property)
            '13 Eigenschaft Syntax= Id
            Case 12
                Return CStr(GetObject(inputValues(2)).Id)

            '13 Text (Property)
            '14 Eigenschaft Syntax= Text
            Case 13
                Return CStr(GetObject(inputValues(2)).Text)

            '14 Text (Property Set)
            '15 Eigenschaft Syntax= Text = value
            Case 14
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"

            '15 Tooltip (Property)
            '16 Eigenschaft Syntax= Tooltip
            Case 15
                Return CStr(GetObject(inputValues(2)).Tooltip)

            '16 Changeable (Property)
            '17 Eigenschaft Syntax= Changeable
            Case 16
                Return CStr(GetObject(inputValues(2)).Changeable)

            ' Unknown command numbers also return "0", so callers cannot tell them apart from a
            ' successful call.
            Case Else
                Return "0"
        End Select

    End Function


End Module
