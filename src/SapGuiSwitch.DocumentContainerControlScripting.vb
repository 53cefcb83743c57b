' Routes one string-encoded command to a late-bound document container control and returns a
' string result. inputValues(1) picks the operation, and inputValues(2) is passed to GetObject to
' get the target object. Later elements are the arguments, converted with CInt, CBool or ValueOf,
' or passed on as raw strings. Actions return "0", property reads return their value through CStr,
' and DumpState and GetRect results go through PutObject. Option Strict Off is needed because
' every member call is resolved at run time on the object GetObject returns.
Option Strict Off
Option Explicit On

Partial Module SapGuiSwitch

    ''' <summary>
    ''' Only elements 1 and up are read, never element 0. An array too short for the chosen case
    ''' throws IndexOutOfRangeException before any call is made on the target.
    ''' </summary>
    Public Function callISAPDocumentContainerControlScripting(ByVal inputValues() As String) As String

        ' CInt throws InvalidCastException on a non-numeric opcode, so a bad opcode never reaches
        ' Case Else.
        Select Case CInt(inputValues(1))
            Case 1:
                ' The argument goes through ValueOf rather than as raw text. Cases 14 and 31 to 34
                ' hand their string arguments over unchanged.
                GetObject(inputValues(2)).Control(ValueOf(inputValues(3)))
                ' "0" only signals that the call returned without an exception; the member's own
                ' return value, if any, is discarded.
                callISAPDocumentContainerControlScripting = "0"
            Case 2:
                GetObject(inputValues(2)).Notify(CInt(inputValues(3)), CInt(inputValues(4)))
                callISAPDocumentContainerControlScripting = "0"
            Case 3:
                ' The three arguments are converted as Integer, Boolean and ValueOf, in that
                ' order, so inputValues(4) must be a string CBool accepts, such as "True", "False"
                ' or a number.
                GetObject(inputValues(2)).NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), ValueOf(inputValues(5)))
                callISAPDocumentContainerControlScripting = "0"
            Case 4:
                GetObject(inputValues(2)).NotifyContainerSink(ValueOf(inputValues(3)))
                callISAPDocumentContainerControlScripting = "0"
            Case 5:
                ' The object DumpState returns is not turned into text here. The caller gets
                ' whatever PutObject returns for it, as in case 7.
                callISAPDocumentContainerControlScripting = PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            Case 6:
                ' Example: {_, "6", id, "10", "20"} calls HitTest(10, 20) and returns the result
                ' as text through CStr.
                callISAPDocumentContainerControlScripting = CStr(GetObject(inputValues(2)).HitTest(CInt(inputValues(3)), CInt(inputValues(4))))
            Case 7:
                callISAPDocumentContainerControlScripting = PutObject(GetObject(inputValues(2)).GetRect(inputValues(3)))
            Case 8:
                ' CStr of a Boolean result yields "True" or "False", unlike the "0" that action
                ' cases return.
                callISAPDocumentContainerControlScripting = CStr(GetObject(inputValues(2)).IsReadOnlyCall(CInt(inputValues(3))))
            Case 9:
                ' Cases 9 to 16 read one property each, with no arguments beyond the object id.
                callISAPDocumentContainerControlScripting = CStr(GetObject(inputValues(2)).Name)
            Case 10:
                callISAPDocumentContainerControlScripting = CStr(GetObject(inputValues(2)).Type)
            Case 11:
                callISAPDocumentContainerControlScripting = CStr(GetObject(inputValues(2)).SubType)
            Case 12:
                callISAPDocumentContainerControlScripting = CStr(GetObject(inputValues(2)).Id)
            Case 13:
                callISAPDocumentContainerControlScripting = CStr(GetObject(inputValues(2)).Text)
            Case 14:
                ' This assigns the new text to Text, where case 13 reads the same
                ' member.
                GetObject(inputValues(2)).Text = inputValues(3)
                callISAPDocumentContainerControlScripting = "0"
            Case 15:
                callISAPDocumentContainerControlScripting = CStr(GetObject(inputValues(2)).Tooltip)
            Case 16:
                callISAPDocumentContainerControlScripting = CStr(GetObject(inputValues(2)).Changeable)
            Case 17:
                ' Cases 17 to 29 all call CustomEvent with the same first three arguments
                ' (Integer, raw string, Integer), followed by 29 minus the opcode ValueOf
                ' arguments. Case 17 passes twelve, from inputValues(6) to (17), so the array
                ' needs at least 18 elements.
                GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), ValueOf(inputValues(6)), ValueOf(inputValues(7)), ValueOf(inputValues(8)), ValueOf(inputValues(9)), ValueOf(inputValues(10)), ValueOf(inputValues(11)), ValueOf(inputValues(12)), ValueOf(inputValues(13)), ValueOf(inputValues(14)), ValueOf(inputValues(15)), ValueOf(inputValues(16)), ValueOf(inputValues(17)))
                callISAPDocumentContainerControlScripting = "0"
            Case 18:
                GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), ValueOf(inputValues(6)), ValueOf(inputValues(7)), ValueOf(inputValues(8)), ValueOf(inputValues(9)), ValueOf(inputValues(10)), ValueOf(inputValues(11)), ValueOf(inputValues(12)), ValueOf(inputValues(13)), ValueOf(inputValues(14)), ValueOf(inputValues(15)), ValueOf(inputValues(16)))
                callISAPDocumentContainerControlScripting = "0"
            Case 19:
                ' With opcode 19 there are ten ValueOf arguments, inputValues(6) to (15), so the
                ' array needs at least 16 elements.
                GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), ValueOf(inputValues(6)), ValueOf(inputValues(7)), ValueOf(inputValues(8)), ValueOf(inputValues(9)), ValueOf(inputValues(10)), ValueOf(inputValues(11)), ValueOf(inputValues(12)), ValueOf(inputValues(13)), ValueOf(inputValues(14)), ValueOf(inputValues(15)))
                callISAPDocumentContainerControlScripting = "0"
            Case 20:
                GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), ValueOf(inputValues(6)), ValueOf(inputValues(7)), ValueOf(inputValues(8)), ValueOf(inputValues(9)), ValueOf(inputValues(10)), ValueOf(inputValues(11)), ValueOf(inputValues(12)), ValueOf(inputValues(13)), ValueOf(inputValues(14)))
                callISAPDocumentContainerControlScripting = "0"
            Case 21:
                GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), ValueOf(inputValues(6)), ValueOf(inputValues(7)), ValueOf(inputValues(8)), ValueOf(inputValues(9)), ValueOf(inputValues(10)), ValueOf(inputValues(11)), ValueOf(inputValues(12)), ValueOf(inputValues(13)))
                callISAPDocumentContainerControlScripting = "0"
            Case 22:
                GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), ValueOf(inputValues(6)), ValueOf(inputValues(7)), ValueOf(inputValues(8)), ValueOf(inputValues(9)), ValueOf(inputValues(10)), ValueOf(inputValues(11)), ValueOf(inputValues(12)))
                callISAPDocumentContainerControlScripting = "0"
            Case 23:
                GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), ValueOf(inputValues(6)), ValueOf(inputValues(7)), ValueOf(inputValues(8)), ValueOf(inputValues(9)), ValueOf(inputValues(10)), ValueOf(inputValues(11)))
                callISAPDocumentContainerControlScripting = "0"
            Case 24:
                GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), ValueOf(inputValues(6)), ValueOf(inputValues(7)), ValueOf(inputValues(8)), ValueOf(inputValues(9)), ValueOf(inputValues(10)))
                callISAPDocumentContainerControlScripting = "0"
            Case 25:
                GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), ValueOf(inputValues(6)), ValueOf(inputValues(7)), ValueOf(inputValues(8)), ValueOf(inputValues(9)))
                callISAPDocumentContainerControlScripting = "0"
            Case 26:
                GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), ValueOf(inputValues(6)), ValueOf(inputValues(7)), ValueOf(inputValues(8)))
                callISAPDocumentContainerControlScripting = "0"
            Case 27:
                GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), ValueOf(inputValues(6)), ValueOf(inputValues(7)))
                callISAPDocumentContainerControlScripting = "0"
            Case 28:
                GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), ValueOf(inputValues(6)))
                callISAPDocumentContainerControlScripting = "0"
            Case 29:
                ' Opcode 29 leaves zero extra arguments, so only the three leading values are sent
                ' and elements past inputValues(5) are never read.
                GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)))
                callISAPDocumentContainerControlScripting = "0"
            Case 30:
                ' Example: {_, "30", id, "2", "True", "0"} calls CloseDocument(2, True, False),
                ' since CBool maps "0" to False.
                GetObject(inputValues(2)).CloseDocument(CInt(inputValues(3)), CBool(inputValues(4)), CBool(inputValues(5)))
                callISAPDocumentContainerControlScripting = "0"
            Case 31:
                GetObject(inputValues(2)).SaveDocument(CInt(inputValues(3)), CBool(inputValues(4)))
                callISAPDocumentContainerControlScripting = "0"
            Case 32:
                ' The document argument is handed over as the raw string from inputValues(4),
                ' without ValueOf.
                GetObject(inputValues(2)).SetDocument(CInt(inputValues(3)), inputValues(4))
                callISAPDocumentContainerControlScripting = "0"
            Case 33:
                ' Both arguments are passed as raw strings, with no conversion.
                GetObject(inputValues(2)).AppendRow(inputValues(3), inputValues(4))
                callISAPDocumentContainerControlScripting = "0"
            Case 34:
                GetObject(inputValues(2)).RemoveContent(inputValues(3))
                callISAPDocumentContainerControlScripting = "0"
            ' An unknown opcode calls nothing on the target and still returns "0", the same value
            ' a successful action returns.
            Case Else
                callISAPDocumentContainerControlScripting = "0"
        End Select

    End Function

End Module
