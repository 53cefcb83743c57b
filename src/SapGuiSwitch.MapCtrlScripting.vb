' Dispatches string-encoded calls to an object fetched by GetObject using the key in
' inputValues(2), with the member picked by the numeric code in inputValues(1). String arguments
' are converted with CInt, CBool or ValueOf before each call. Actions return "0", property reads
' return CStr of the value, and object results are passed through PutObject.
Partial Module SapGuiSwitch

    Public Function callISapMapCtrlScripting(ByVal inputValues() As String) As String
        ' inputValues(0) is never read here. Element 1 must parse as an integer or CInt throws.
        Select Case CInt(inputValues(1))

            Case 1
                GetObject(inputValues(2)).Control(ValueOf(inputValues(3)))
                Return ("0")


            Case 2
                GetObject(inputValues(2)).Notify(CInt(inputValues(3)), _
                                                 CInt(inputValues(4)))
                Return ("0")


            Case 3
                GetObject(inputValues(2)).NotifyControlEvent(CInt(inputValues(3)), _
                                                             CBool(inputValues(4)), _
                                                             ValueOf(inputValues(5)))
                Return ("0")


            Case 4
                GetObject(inputValues(2)).NotifyContainerSink(ValueOf(inputValues(3)))
                Return ("0")


            Case 5
                ' DumpState and GetRect (case 7) return objects, so the result of PutObject is
                ' returned instead of CStr.
                Return (PutObject(GetObject(inputValues(2)).DumpState(inputValues(3))))


            Case 6
                Return (CStr(GetObject(inputValues(2)).HitTest(CInt(inputValues(3)), _
                                                               CInt(inputValues(4)))))


            Case 7
                Return (PutObject(GetObject(inputValues(2)).GetRect(inputValues(3))))


            Case 8
                Return (CStr(GetObject(inputValues(2)).IsReadOnlyCall(CInt(inputValues(3)))))


            Case 9
                Return (CStr(GetObject(inputValues(2)).Name))


            Case 10
                Return (CStr(GetObject(inputValues(2)).Type))


            Case 11
                Return (CStr(GetObject(inputValues(2)).SubType))


            Case 12
                Return (CStr(GetObject(inputValues(2)).Id))


            Case 13
                Return (CStr(GetObject(inputValues(2)).Text))


            Case 14
                ' This is the only setter here, and the raw string is assigned without conversion.
                GetObject(inputValues(2)).Text = inputValues(3)
                Return ("0")


            Case 15
                Return (CStr(GetObject(inputValues(2)).Tooltip))


            Case 16
                Return (CStr(GetObject(inputValues(2)).Changeable))

            ' Unknown codes return "0", the same as a completed action, so a caller cannot tell
            ' them apart.
            Case Else
                Return ("0")
        End Select

    End Function

End Module
