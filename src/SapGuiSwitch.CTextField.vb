Partial Module SapGuiSwitch
    ''' <summary>
    ''' Runs one numbered command against a SAP GUI text field and returns the result as text.
    ''' inputValues(1) holds the command number, inputValues(2) the handle passed to GetObject, and
    ''' inputValues(3) and (4) any arguments. A shorter array throws IndexOutOfRangeException
    ''' instead of returning a code.
    ''' </summary>
    Public Function callISapCTextField(ByVal inputValues() As String) As String
        ' The case numbers are the protocol shared with the outside program, so renumbering or
        ' reordering cases changes what existing callers run. CInt throws on text that is not a
        ' number and rounds a fractional one, e.g. "2.5" becomes 2. DumpState reads inputValues(3)
        ' as its argument, so that command needs four fields.
        Select Case CInt(inputValues(1))
            ' Commands with nothing to return answer "0", so every command still gives the caller
            ' some text.
            Case 1
                '*Method SetFocus()
                Call GetObject(inputValues(2)).SetFocus()
                '*Input: GuiNR
                '*Output: -
                callISapCTextField = "0"
            ' Both Visualize commands return the call's result unchanged. The fourth field goes
            ' through ValueOf rather than being passed as raw text.
            Case 2
                '*Method Visualize(bool, AnyType)
                callISapCTextField = GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))
                '*Input: GuiNR, BoolParam, AnyType
                '*Output: ScreenNR
            Case 3
                '*Method Visualize(bool)
                callISapCTextField = GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))
                '*Input: GuiNR, BoolParam
                '*Output: ScreenNR
            Case 4
                '*Method DumpState()
                callISapCTextField = PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
                '*Input: GuiNR
                '*Output: StreamNR
            Case 5
                '*Attribute Name
                callISapCTextField = GetObject(inputValues(2)).Name
                '*Input: GuiNR
                '*Output: textParam
            Case 6
                '*Attribute Name
                GetObject(inputValues(2)).Name = inputValues(3)
                '*Input: GuiNR, textParam
                '*Output: -
                callISapCTextField = "0"
            Case 7
                '*Attribute Type
                callISapCTextField = GetObject(inputValues(2)).Type
                '*Input: GuiNR
                '*Output: textParam
            Case 8
                '*Attribute Type
                GetObject(inputValues(2)).Type = inputValues(3)
                '*Input: GuiNR, textParam
                '*Output: -
                callISapCTextField = "0"
            ' Reads return the property through VB's implicit conversion to String. Numbers come
            ' back as digits formatted by the current culture, and booleans as "True" or "False".
            Case 9
                '*Attribute TypeAsNumber
                callISapCTextField = GetObject(inputValues(2)).TypeAsNumber
                '*Input: GuiNR
                '*Output: numParam
            Case 10
                '*Attribute TypeAsNumber
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                '*Input: GuiNR, numParam
                '*Output: -
                callISapCTextField = "0"
            ' CBool accepts "True" or "False" in any letter case, and numeric text where "0" is
            ' False and any other number is True. Other text throws InvalidCastException.
            Case 11
                '*Attribute ContainerType
                callISapCTextField = GetObject(inputValues(2)).ContainerType
                '*Input: GuiNR
                '*Output: boolParam
            Case 12
                '*Attribute ContainerType
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                '*Input: GuiNR, boolParam
                '*Output: -
                callISapCTextField = "0"
            Case 13
                '*Attribute Id
                callISapCTextField = GetObject(inputValues(2)).Id
                '*Input: GuiNR
                '*Output: textParam
            Case 14
                '*Attribute Id
                GetObject(inputValues(2)).Id = inputValues(3)
                '*Input: GuiNR, textParam
                '*Output: -
                callISapCTextField = "0"
            ' Parent has no write case, so from here reads fall on even numbers and writes on odd
            ' ones. The read-only cases at 36 and 41 to 43 shift the pattern again, so look up
            ' each number rather than deriving it from parity.
            Case 15
                '*Attribute Parent
                callISapCTextField = PutObject(GetObject(inputValues(2)).Parent)
                '*Input: GuiNR
                '*Output: GuiNR
            Case 16
                '*Attribute Text
                callISapCTextField = GetObject(inputValues(2)).Text
                '*Input: GuiNR
                '*Output: textParam
            Case 17
                '*Attribute Text
                GetObject(inputValues(2)).Text = inputValues(3)
                '*Input: GuiNR, textParam
                '*Output: -
                callISapCTextField = "0"
            ' CInt parses with the current culture and throws OverflowException for values outside
            ' the Integer range, so a width beyond it never reaches the field.
            Case 18
                '*Attribute Width
                callISapCTextField = GetObject(inputValues(2)).Width
                '*Input: GuiNR
                '*Output: numParam
            Case 19
                '*Attribute Width
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                '*Input: GuiNR, numParam
                '*Output: -
                callISapCTextField = "0"
            Case 20
                '*Attribute Height
                callISapCTextField = GetObject(inputValues(2)).Height
                '*Input: GuiNR
                '*Output: numParam
            Case 21
                '*Attribute Height
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                '*Input: GuiNR, numParam
                '*Output: -
                callISapCTextField = "0"
            Case 22
                '*Attribute ScreenLeft
                callISapCTextField = GetObject(inputValues(2)).ScreenLeft
                '*Input: GuiNR
                '*Output: numParam
            Case 23
                '*Attribute ScreenLeft
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                '*Input: GuiNR, numParam
                '*Output: -
                callISapCTextField = "0"
            Case 24
                '*Attribute ScreenTop
                callISapCTextField = GetObject(inputValues(2)).ScreenTop
                '*Input: GuiNR
                '*Output: numParam
            Case 25
                '*Attribute ScreenTop
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                '*Input: GuiNR, numParam
                '*Output: -
                callISapCTextField = "0"
            Case 26
                '*Attribute Tooltip
                callISapCTextField = GetObject(inputValues(2)).Tooltip
                '*Input: GuiNR
                '*Output: textParam
            Case 27
                '*Attribute Tooltip
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                '*Input: GuiNR, textParam
                '*Output: -
                callISapCTextField = "0"
            Case 28
                '*Attribute Changeable
                callISapCTextField = GetObject(inputValues(2)).Changeable
                '*Input: GuiNR
                '*Output: boolParam
            Case 29
                '*Attribute Changeable
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                '*Input: GuiNR, boolParam
                '*Output: -
                callISapCTextField = "0"
            Case 30
                '*Attribute Modified
                callISapCTextField = GetObject(inputValues(2)).Modified
                '*Input: GuiNR
                '*Output: boolParam
            Case 31
                '*Attribute Modified
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                '*Input: GuiNR, boolParam
                '*Output: -
                callISapCTextField = "0"
            Case 32
                '*Attribute IconName
                callISapCTextField = GetObject(inputValues(2)).IconName
                '*Input: GuiNR
                '*Output: textParam
            Case 33
                '*Attribute IconName
                GetObject(inputValues(2)).IconName = inputValues(3)
                '*Input: GuiNR, textParam
                '*Output: -
                callISapCTextField = "0"
            Case 34
                '*Attribute AccTooltip
                callISapCTextField = GetObject(inputValues(2)).AccTooltip
                '*Input: GuiNR
                '*Output: textParam
            Case 35
                '*Attribute AccTooltip
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                '*Input: GuiNR, textParam
                '*Output: -
                callISapCTextField = "0"
            Case 36
                '*Attribute AccLabelCollection
                callISapCTextField = PutObject(GetObject(inputValues(2)).AccLabelCollection)
                '*Input: GuiNR
                '*Output: GuiNR
            Case 37
                '*Attribute AccText
                callISapCTextField = GetObject(inputValues(2)).AccText
                '*Input: GuiNR
                '*Output: textParam
            Case 38
                '*Attribute AccText
                GetObject(inputValues(2)).AccText = inputValues(3)
                '*Input: GuiNR, textParam
                '*Output: -
                callISapCTextField = "0"
            Case 39
                '*Attribute AccTextOnRequest
                callISapCTextField = GetObject(inputValues(2)).AccTextOnRequest
                '*Input: GuiNR
                '*Output: textParam
            Case 40
                '*Attribute AccTextOnRequest
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                '*Input: GuiNR, textParam
                '*Output: -
                callISapCTextField = "0"
            ' Object results go to PutObject, and the value it returns is sent back in place of
            ' the object. A caller reaches that object later by passing the value as
            ' inputValues(2).
            Case 41
                '*Attribute ParentFrame
                callISapCTextField = PutObject(GetObject(inputValues(2)).ParentFrame)
                '*Input: GuiNR
                '*Output: GuiNR
            Case 42
                '*Attribute LeftLabel
                callISapCTextField = PutObject(GetObject(inputValues(2)).LeftLabel)
                '*Input: GuiNR
                '*Output: GuiNR
            Case 43
                '*Attribute RightLabel
                callISapCTextField = PutObject(GetObject(inputValues(2)).RightLabel)
                '*Input: GuiNR
                '*Output: GuiNR
            Case 44
                '*Attribute MaxLength
                callISapCTextField = GetObject(inputValues(2)).MaxLength
                '*Input: GuiNR
                '*Output: numParam
            Case 45
                '*Attribute MaxLength
                GetObject(inputValues(2)).MaxLength = CInt(inputValues(3))
                '*Input: GuiNR, numParam
                '*Output: -
                callISapCTextField = "0"
            Case 46
                '*Attribute Numerical
                callISapCTextField = GetObject(inputValues(2)).Numerical
                '*Input: GuiNR
                '*Output: boolParam
            Case 47
                '*Attribute Numerical
                GetObject(inputValues(2)).Numerical = CBool(inputValues(3))
                '*Input: GuiNR, boolParam
                '*Output: -
                callISapCTextField = "0"
            Case 48
                '*Attribute CaretPosition
                callISapCTextField = GetObject(inputValues(2)).CaretPosition
                '*Input: GuiNR
                '*Output: numParam
            Case 49
                '*Attribute CaretPosition
                GetObject(inputValues(2)).CaretPosition = CInt(inputValues(3))
                '*Input: GuiNR, numParam
                '*Output: -
                callISapCTextField = "0"
            Case 50
                '*Attribute Required
                callISapCTextField = GetObject(inputValues(2)).Required
                '*Input: GuiNR
                '*Output: boolParam
            Case 51
                '*Attribute Required
                GetObject(inputValues(2)).Required = CBool(inputValues(3))
                '*Input: GuiNR, boolParam
                '*Output: -
                callISapCTextField = "0"
            Case 52
                '*Attribute Highlighted
                callISapCTextField = GetObject(inputValues(2)).Highlighted
                '*Input: GuiNR
                '*Output: boolParam
            Case 53
                '*Attribute Highlighted
                GetObject(inputValues(2)).Highlighted = CBool(inputValues(3))
                '*Input: GuiNR, boolParam
                '*Output: -
                callISapCTextField = "0"
            Case 54
                '*Attribute IsHotspot
                callISapCTextField = GetObject(inputValues(2)).IsHotspot
                '*Input: GuiNR
                '*Output: boolParam
            Case 55
                '*Attribute IsHotspot
                GetObject(inputValues(2)).IsHotspot = CBool(inputValues(3))
                '*Input: GuiNR, boolParam
                '*Output: -
                callISapCTextField = "0"
            ' An unknown command number returns "0", the same text as a successful write, so a
            ' caller cannot tell the two apart from the result.
            Case Else
                callISapCTextField = "0"
        End Select
    End Function

End Module
