' Translates a string-array request into one call on a chart control object and returns the
' outcome as text. Element 1 picks the operation, element 2 is passed to
' SapGuiController.GetObject to find the target, and any later elements are arguments, converted
' with CInt or CBool or resolved through SapGuiController.ValueOf when an object is expected.
' Scalar results come back through CStr, object results through SapGuiController.PutObject, and
' calls with no result return "0".
Partial Module SapGuiSwitch

    Function callIChartCtrlScripting(ByVal inputValues() As String) As String
        ' CInt("3") gives 3, and a selector that is not numeric throws before any case runs; the
        ' array must also hold every index the chosen case reads.
        Select Case CInt(inputValues(1))

            Case 1 ' Control( Idispatch)
                SapGuiController.GetObject(inputValues(2)).Control(SapGuiController.ValueOf(inputValues(3)))
                Return "0"

            Case 2 ' Notify( Long, Long)
                SapGuiController.GetObject(inputValues(2)).Notify(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"

            Case 3 ' NotifyControlEvent( Long, Boolean, Idispatch)
                SapGuiController.GetObject(inputValues(2)).NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), SapGuiController.ValueOf(inputValues(5)))
                Return "0"

            Case 4 ' NotifyContainerSink( Idispatch)
                SapGuiController.GetObject(inputValues(2)).NotifyContainerSink(SapGuiController.ValueOf(inputValues(3)))
                Return "0"

            Case 5 ' DumpState( String)
                ' The object DumpState returns is not sent back directly but handed to PutObject,
                ' whose string becomes the reply.
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).DumpState(inputValues(3)))

            Case 6 ' HitTest( Long, Long)
                Return CStr(SapGuiController.GetObject(inputValues(2)).HitTest(CInt(inputValues(3)), CInt(inputValues(4))))

            Case 7 ' GetRect( String)
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).GetRect(inputValues(3)))

            Case 8 ' IsReadOnlyCall( Long)
                Return CStr(SapGuiController.GetObject(inputValues(2)).IsReadOnlyCall(CInt(inputValues(3))))

            Case 9 ' Name() As String
                Return CStr(SapGuiController.GetObject(inputValues(2)).Name)

            Case 10 ' Type() As String
                Return CStr(SapGuiController.GetObject(inputValues(2)).Type)

            Case 11 ' SubType() As String
                Return CStr(SapGuiController.GetObject(inputValues(2)).SubType)

            Case 12 ' Id() As String
                Return CStr(SapGuiController.GetObject(inputValues(2)).Id)

            Case 13 ' Text() As String
                Return CStr(SapGuiController.GetObject(inputValues(2)).Text)

            Case 14 ' Text() As String
                ' This case writes the property rather than reading it, so inputValues(3) is
                ' required.
                SapGuiController.GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"

            Case 15 ' Tooltip() As String
                Return CStr(SapGuiController.GetObject(inputValues(2)).Tooltip)

            Case 16 ' Changeable() As Boolean
                Return CStr(SapGuiController.GetObject(inputValues(2)).Changeable)

            Case 17 ' ValueChange( Long, Long, String, String, Boolean, String, String, Long)
                ' Arguments map by position to inputValues(3) through inputValues(10), so this
                ' case needs at least eleven elements.
                SapGuiController.GetObject(inputValues(2)).ValueChange(CInt(inputValues(3)), CInt(inputValues(4)), inputValues(5), inputValues(6), CBool(inputValues(7)), inputValues(8), inputValues(9), CInt(inputValues(10)))
                Return "0"

            Case Else
                ' An unrecognised selector also yields "0", the same reply as a completed call
                ' with no result.
                Return "0"

        End Select
    End Function

End Module
