' Turns string-array requests into calls against SAP GUI session objects and returns a string
' result. Every function reads its selector from element 1 of the array and converts it with CInt,
' so element 0 is not read here and non-numeric selector text raises InvalidCastException before
' any other step. The seven event functions parse the selector and return "0" whatever its value.
' callISapSessionInfoTarget pairs each session property with two selectors. The odd selector reads
' the property from the object SapGuiController.GetObject returns for element 2 and passes it back
' through CStr. The even selector after it writes element 3 to that property and returns "0".
Partial Module SapGuiSwitch

#Region "WriteBack eventFired ------------------------------------------------------------------"
    ''' <summary>
    ''' The array needs at least two elements. Selectors 1 to 3 have Case entries, but every integer
    ''' selector, listed or not, reaches the same "0" return, so a caller learns only that the
    ''' selector parsed.
    ''' </summary>
    Public Function callISapSessionEvents_ChangeEvent(ByVal inputValues() As String) As String
        'BACK TO SAPGUI
        Select Case CInt(inputValues(1))
            Case 1
            Case 2
            Case 3
        End Select
        ' This fixed "0" is also what callISapSessionInfoTarget returns after a write, so callers
        ' can treat "0" from any function in this region as a completed call.
        Return "0"
    End Function

    ''' <summary>
    ''' This behaves like ChangeEvent: selectors 1 and 2 are listed, and any integer selector ends
    ''' in "0".
    ''' </summary>
    Public Function callISapSessionEvents_ContextMenuEvent(ByVal inputValues() As String) As String
        'BACK TO SAPGUI
        Select Case CInt(inputValues(1))
            Case 1
            Case 2
        End Select
        Return "0"
    End Function

    ''' <summary>
    ''' Only selector 1 is listed here. Any integer still returns "0", and "abc" still throws.
    ''' </summary>
    Public Function callISapSessionEvents_DestroyEvent(ByVal inputValues() As String) As String
        'BACK TO SAPGUI
        Select Case CInt(inputValues(1))
            Case 1
        End Select
        Return "0"
    End Function

    ''' <summary>
    ''' This has the same shape as DestroyEvent: one listed selector and a fixed "0" result.
    ''' </summary>
    Public Function callISapSessionEvents_EndRequestEvent(ByVal inputValues() As String) As String
        'BACK TO SAPGUI
        Select Case CInt(inputValues(1))
            Case 1
        End Select
        Return "0"
    End Function

    ''' <summary>
    ''' Selectors 1 to 6 are listed, the most of any event function here. The result is still "0"
    ''' for each of them and for any other integer.
    ''' </summary>
    Public Function callISapSessionEvents_ErrorEvent(ByVal inputValues() As String) As String
        'BACK TO SAPGUI
        Select Case CInt(inputValues(1))
            Case 1
            Case 2
            Case 3
            Case 4
            Case 5
            Case 6
        End Select
        Return "0"
    End Function

    ''' <summary>
    ''' Selectors 1 to 3 are listed, and every integer selector returns "0".
    ''' </summary>
    Public Function callISapSessionEvents_HitEvent(ByVal inputValues() As String) As String
        'BACK TO SAPGUI
        Select Case CInt(inputValues(1))
            Case 1
            Case 2
            Case 3
        End Select
        Return "0"
    End Function

    ''' <summary>
    ''' This has the same single-selector shape as EndRequestEvent, with a fixed "0" result.
    ''' </summary>
    Public Function callISapSessionEvents_StartRequestEvent(ByVal inputValues() As String) As String
        'BACK TO SAPGUI
        Select Case CInt(inputValues(1))
            Case 1
        End Select
        Return "0"
    End Function

    ''' <summary>
    ''' Element 2 is the key passed to SapGuiController.GetObject, and element 3 holds the new value
    ''' for even selectors. Getters need three elements and setters need four, or the index raises
    ''' IndexOutOfRangeException. For example, {"", "9", key} returns the Language text, while {"",
    ''' "10", key, "EN"} sets Language to "EN" and returns "0".
    ''' </summary>
    Public Function callISapSessionInfoTarget(ByVal inputValues() As String) As String
        'BACK TO SAPGUI
        Select Case CInt(inputValues(1))
            ' Each branch does its own GetObject lookup instead of reusing an earlier result, so
            ' every call resolves the key again.
            Case 1: 'callISapSessionInfoTarget.1(ISapSessionInfo.SystemName)>System
                Return CStr(SapGuiController.GetObject(inputValues(2)).SystemName)
            ' Text setters such as this one assign element 3 without conversion, so an empty
            ' string is written as it stands.
            Case 2: 'callISapSessionInfoTarget.2(ISapSessionInfo.SystemName)>System
                SapGuiController.GetObject(inputValues(2)).SystemName = inputValues(3)
                Return "0"
            Case 3: 'callISapSessionInfoTarget.3(ISapSessionInfo.ApplicationServer)>Environment
                Return CStr(SapGuiController.GetObject(inputValues(2)).ApplicationServer)
            Case 4: 'callISapSessionInfoTarget.4(ISapSessionInfo.ApplicationServer)>Environment
                SapGuiController.GetObject(inputValues(2)).ApplicationServer = inputValues(3)
                Return "0"
            Case 5: 'callISapSessionInfoTarget.5(ISapSessionInfo.Client)>User info
                Return CStr(SapGuiController.GetObject(inputValues(2)).Client)
            Case 6: 'callISapSessionInfoTarget.6(ISapSessionInfo.Client)>User info
                SapGuiController.GetObject(inputValues(2)).Client = inputValues(3)
                Return "0"
            Case 7: 'callISapSessionInfoTarget.7(ISapSessionInfo.User)>User info
                Return CStr(SapGuiController.GetObject(inputValues(2)).User)
            Case 8: 'callISapSessionInfoTarget.8(ISapSessionInfo.User)>User info
                SapGuiController.GetObject(inputValues(2)).User = inputValues(3)
                Return "0"
            Case 9: 'callISapSessionInfoTarget.9(ISapSessionInfo.Language)>User info
                Return CStr(SapGuiController.GetObject(inputValues(2)).Language)
            Case 10: 'callISapSessionInfoTarget.10(ISapSessionInfo.Language)>User info
                SapGuiController.GetObject(inputValues(2)).Language = inputValues(3)
                Return "0"
            ' CStr renders the numeric code page in invariant digits, with no grouping separators,
            ' so the matching setter's CInt can read the text back.
            Case 11: 'callISapSessionInfoTarget.11(ISapSessionInfo.Codepage)>User info
                Return CStr(SapGuiController.GetObject(inputValues(2)).Codepage)
            Case 12: 'callISapSessionInfoTarget.12(ISapSessionInfo.Codepage)>User info
                ' Numeric setters convert with CInt, which rounds halves to even: "437.5" becomes
                ' 438 and "436.5" becomes 436. Text outside the Int32 range raises
                ' OverflowException, and non-numeric text raises InvalidCastException, so the
                ' property is not written in either case.
                SapGuiController.GetObject(inputValues(2)).Codepage = CInt(inputValues(3))
                Return "0"
            Case 13: 'callISapSessionInfoTarget.13(ISapSessionInfo.Transaction)>Info about application
                Return CStr(SapGuiController.GetObject(inputValues(2)).Transaction)
            Case 14: 'callISapSessionInfoTarget.14(ISapSessionInfo.Transaction)>Info about application
                SapGuiController.GetObject(inputValues(2)).Transaction = inputValues(3)
                Return "0"
            Case 15: 'callISapSessionInfoTarget.15(ISapSessionInfo.Program)>Info about application
                Return CStr(SapGuiController.GetObject(inputValues(2)).Program)
            Case 16: 'callISapSessionInfoTarget.16(ISapSessionInfo.Program)>Info about application
                SapGuiController.GetObject(inputValues(2)).Program = inputValues(3)
                Return "0"
            Case 17: 'callISapSessionInfoTarget.17(ISapSessionInfo.ScreenNumber)>Info about application
                Return CStr(SapGuiController.GetObject(inputValues(2)).ScreenNumber)
            Case 18: 'callISapSessionInfoTarget.18(ISapSessionInfo.ScreenNumber)>Info about application
                ' As with every numeric setter, the value is converted before the property is
                ' touched, so a bad element 3 leaves ScreenNumber unchanged.
                SapGuiController.GetObject(inputValues(2)).ScreenNumber = CInt(inputValues(3))
                Return "0"
            ' Selectors 19 to 26 cover the four traffic counters. Their even selectors can assign
            ' any Int32 value that CInt produces, with no range check here.
            Case 19: 'callISapSessionInfoTarget.19(ISapSessionInfo.ResponseTime)>Traffic
                Return CStr(SapGuiController.GetObject(inputValues(2)).ResponseTime)
            Case 20: 'callISapSessionInfoTarget.20(ISapSessionInfo.ResponseTime)>Traffic
                SapGuiController.GetObject(inputValues(2)).ResponseTime = CInt(inputValues(3))
                Return "0"
            Case 21: 'callISapSessionInfoTarget.21(ISapSessionInfo.InterpretationTime)>Traffic
                Return CStr(SapGuiController.GetObject(inputValues(2)).InterpretationTime)
            Case 22: 'callISapSessionInfoTarget.22(ISapSessionInfo.InterpretationTime)>Traffic
                SapGuiController.GetObject(inputValues(2)).InterpretationTime = CInt(inputValues(3))
                Return "0"
            Case 23: 'callISapSessionInfoTarget.23(ISapSessionInfo.Flushes)>Traffic
                Return CStr(SapGuiController.GetObject(inputValues(2)).Flushes)
            Case 24: 'callISapSessionInfoTarget.24(ISapSessionInfo.Flushes)>Traffic
                SapGuiController.GetObject(inputValues(2)).Flushes = CInt(inputValues(3))
                Return "0"
            Case 25: 'callISapSessionInfoTarget.25(ISapSessionInfo.RoundTrips)>Traffic
                Return CStr(SapGuiController.GetObject(inputValues(2)).RoundTrips)
            Case 26: 'callISapSessionInfoTarget.26(ISapSessionInfo.RoundTrips)>Traffic
                SapGuiController.GetObject(inputValues(2)).RoundTrips = CInt(inputValues(3))
                Return "0"
            ' MessageServer and Group are text and are assigned unconverted. SystemNumber and
            ' SessionNumber below go through CInt.
            Case 27: 'callISapSessionInfoTarget.27(ISapSessionInfo.MessageServer)>System session
                Return CStr(SapGuiController.GetObject(inputValues(2)).MessageServer)
            Case 28: 'callISapSessionInfoTarget.28(ISapSessionInfo.MessageServer)>System session
                SapGuiController.GetObject(inputValues(2)).MessageServer = inputValues(3)
                Return "0"
            Case 29: 'callISapSessionInfoTarget.29(ISapSessionInfo.Group)>System session
                Return CStr(SapGuiController.GetObject(inputValues(2)).Group)
            Case 30: 'callISapSessionInfoTarget.30(ISapSessionInfo.Group)>System session
                SapGuiController.GetObject(inputValues(2)).Group = inputValues(3)
                Return "0"
            Case 31: 'callISapSessionInfoTarget.31(ISapSessionInfo.SystemNumber)>System session
                Return CStr(SapGuiController.GetObject(inputValues(2)).SystemNumber)
            Case 32: 'callISapSessionInfoTarget.32(ISapSessionInfo.SystemNumber)>System session
                SapGuiController.GetObject(inputValues(2)).SystemNumber = CInt(inputValues(3))
                Return "0"
            Case 33: 'callISapSessionInfoTarget.33(ISapSessionInfo.SessionNumber)>System session
                Return CStr(SapGuiController.GetObject(inputValues(2)).SessionNumber)
            Case 34: 'callISapSessionInfoTarget.34(ISapSessionInfo.SessionNumber)>System session
                SapGuiController.GetObject(inputValues(2)).SessionNumber = CInt(inputValues(3))
                Return "0"
            Case 35: 'callISapSessionInfoTarget.35(ISapSessionInfo.SystemSessionId)>System session
                Return CStr(SapGuiController.GetObject(inputValues(2)).SystemSessionId)
            Case 36: 'callISapSessionInfoTarget.36(ISapSessionInfo.SystemSessionId)>System session
                SapGuiController.GetObject(inputValues(2)).SystemSessionId = inputValues(3)
                Return "0"
            ' CStr on a Boolean yields "True" or "False", which the matching setter's CBool
            ' accepts back. CBool also takes numeric text, so "0" gives False and "1" or "-1"
            ' gives True.
            Case 37: 'callISapSessionInfoTarget.37(ISapSessionInfo.IsLowSpeedConnection)>Traffic
                Return CStr(SapGuiController.GetObject(inputValues(2)).IsLowSpeedConnection)
            Case 38: 'callISapSessionInfoTarget.38(ISapSessionInfo.IsLowSpeedConnection)>Traffic
                ' Text that is neither a Boolean word nor a number, such as "yes", makes CBool
                ' throw InvalidCastException before the assignment.
                SapGuiController.GetObject(inputValues(2)).IsLowSpeedConnection = CBool(inputValues(3))
                Return "0"
            ' Selectors 39 to 42 cover the two scripting-mode flags. Like the other flags, they
            ' use CStr to read and CBool to write.
            Case 39: 'callISapSessionInfoTarget.39(ISapSessionInfo.ScriptingModeReadOnly)>Scripting mode
                Return CStr(SapGuiController.GetObject(inputValues(2)).ScriptingModeReadOnly)
            Case 40: 'callISapSessionInfoTarget.40(ISapSessionInfo.ScriptingModeReadOnly)>Scripting mode
                SapGuiController.GetObject(inputValues(2)).ScriptingModeReadOnly = CBool(inputValues(3))
                Return "0"
            Case 41: 'callISapSessionInfoTarget.41(ISapSessionInfo.ScriptingModeRecordingDisabled)>Scripting mode
                Return CStr(SapGuiController.GetObject(inputValues(2)).ScriptingModeRecordingDisabled)
            Case 42: 'callISapSessionInfoTarget.42(ISapSessionInfo.ScriptingModeRecordingDisabled)>Scripting mode
                SapGuiController.GetObject(inputValues(2)).ScriptingModeRecordingDisabled = CBool(inputValues(3))
                Return "0"
            ' GuiCodepage follows the Codepage pattern of selectors 11 and 12: read through CStr
            ' and write through CInt.
            Case 43: 'callISapSessionInfoTarget.43(ISapSessionInfo.GuiCodepage)>System session
                Return CStr(SapGuiController.GetObject(inputValues(2)).GuiCodepage)
            Case 44: 'callISapSessionInfoTarget.44(ISapSessionInfo.GuiCodepage)>System session
                SapGuiController.GetObject(inputValues(2)).GuiCodepage = CInt(inputValues(3))
                Return "0"
            ' I18NMode is the last pair, selectors 45 and 46, so 46 is the highest selector with
            ' its own branch.
            Case 45: 'callISapSessionInfoTarget.45(ISapSessionInfo.I18NMode)>System session
                Return CStr(SapGuiController.GetObject(inputValues(2)).I18NMode)
            Case 46: 'callISapSessionInfoTarget.46(ISapSessionInfo.I18NMode)>System session
                SapGuiController.GetObject(inputValues(2)).I18NMode = CBool(inputValues(3))
                Return "0"
        End Select
        ' Selectors outside 1 to 46, including 0 and negative numbers, match no Case and reach
        ' this "0". It is the same answer a completed setter gives.
        Return "0"
    End Function
#End Region

End Module
