' Exposes a session object's methods and properties to callers that work only in strings. A
' numeric selector picks one call, and a handle is resolved through GetObject. Arguments are
' converted from text with CInt, CBool or ValueOf. Every answer is a string: object results go to
' PutObject, scalar results are converted to text, and calls without a result answer "0".
Partial Module SapGuiSwitch

    ''' <summary>
    ''' inputValues(0) is never read. Element 1 is the selector, element 2 the handle, and elements
    ''' 3 onward are arguments, so an array shorter than the chosen case needs throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Function callISapSessionTarget(inputValues As String()) As String

        ' CInt throws InvalidCastException on non-numeric selector text and rounds fractional
        ' text, so "7.6" selects case 8.
        Select Case CInt(inputValues(1))
            Case 1
                ' Cases 1 and 2 differ only in whether element 4 is passed through ValueOf as
                ' FindById's second argument; the caller chooses the form by selector, not by
                ' array length.
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))
            Case 2
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))
            Case 3
                GetObject(inputValues(2)).SendCommand(inputValues(3))
                Return "0"
            Case 4
                GetObject(inputValues(2)).CreateSession()
                Return "0"
            Case 5
                GetObject(inputValues(2)).StartTransaction(inputValues(3))
                Return "0"
            Case 6
                GetObject(inputValues(2)).EndTransaction()
                Return "0"
            Case 7
                Return GetObject(inputValues(2)).GetVKeyDescription(CInt(inputValues(3)))
            Case 8
                GetObject(inputValues(2)).SendCommandAsync(inputValues(3))
                Return "0"
            Case 9
                GetObject(inputValues(2)).SendMenu(inputValues(3))
                Return "0"
            Case 10
                GetObject(inputValues(2)).RunScriptControl(inputValues(3), CInt(inputValues(4)))
                Return "0"
            Case 11
                ' Case 11 mirrors case 1: it adds a ValueOf third argument to the two CInt
                ' coordinates that case 12 passes alone.
                Return PutObject(GetObject(inputValues(2)).FindByPosition(CInt(inputValues(3)), CInt(inputValues(4)), ValueOf(inputValues(5))))
            Case 12
                Return PutObject(GetObject(inputValues(2)).FindByPosition(CInt(inputValues(3)), CInt(inputValues(4))))
            Case 13
                Return GetObject(inputValues(2)).GetIconResourceName(inputValues(3))
            Case 14
                Return GetObject(inputValues(2)).Name
            Case 15
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 16
                Return GetObject(inputValues(2)).Type
            Case 17
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 18
                Return GetObject(inputValues(2)).TypeAsNumber
            Case 19
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 20
                Return GetObject(inputValues(2)).ContainerType
            Case 21
                ' CBool accepts "True", "False" and numeric text, so "1" sets True and "0" sets
                ' False, while text such as "yes" throws InvalidCastException.
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 22
                Return GetObject(inputValues(2)).Id
            Case 23
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 24
                ' Object-valued properties are returned through PutObject rather than converted to
                ' text like the scalar properties.
                Return PutObject(GetObject(inputValues(2)).Parent)
            Case 25
                Return PutObject(GetObject(inputValues(2)).Children)
            Case 26
                Return PutObject(GetObject(inputValues(2)).ActiveWindow)
            Case 27
                Return PutObject(GetObject(inputValues(2)).Info)
            Case 28
                ' The implicit conversion to the String return type turns Boolean results such as
                ' Record, Busy and IsActive into "True" or "False", and numbers into their digits,
                ' so a TypeAsNumber of 3 comes back as "3".
                Return GetObject(inputValues(2)).Record
            Case 29
                GetObject(inputValues(2)).Record = CBool(inputValues(3))
                Return "0"
            Case 30
                Return GetObject(inputValues(2)).TestToolMode
            Case 31
                GetObject(inputValues(2)).TestToolMode = CInt(inputValues(3))
                Return "0"
            Case 32
                Return GetObject(inputValues(2)).RecordFile
            Case 33
                GetObject(inputValues(2)).RecordFile = inputValues(3)
                Return "0"
            Case 34
                Return GetObject(inputValues(2)).Busy
            Case 35
                GetObject(inputValues(2)).Busy = CBool(inputValues(3))
                Return "0"
            Case 36
                Return GetObject(inputValues(2)).IsActive
            Case 37
                GetObject(inputValues(2)).IsActive = CBool(inputValues(3))
                Return "0"
            Case 38
                Return GetObject(inputValues(2)).PassportTransactionId
            Case 39
                GetObject(inputValues(2)).PassportTransactionId = inputValues(3)
                Return "0"
            Case 40
                Return GetObject(inputValues(2)).PassportPreSystemId
            Case 41
                GetObject(inputValues(2)).PassportPreSystemId = inputValues(3)
                Return "0"
            Case 42
                Return GetObject(inputValues(2)).PassportSystemId
            Case 43
                GetObject(inputValues(2)).PassportSystemId = inputValues(3)
                Return "0"
            ' Selectors outside 1 to 43 return "0", the same reply a call without a result gives.
            Case Else
                Return "0"
        End Select

    End Function

End Module
