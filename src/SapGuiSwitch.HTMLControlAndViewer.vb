' Two dispatchers turn a string array into one late-bound member call on an object. Index 1 holds
' the numeric selector and index 2 is passed to GetObject to fetch the target, while indexes 3 and
' up supply arguments, converted with CInt, CBool or ValueOf where the member needs it. Getters
' return the member's value as a string, and actions and setters return "0". The first dispatcher
' covers a wider member set, and the second also exposes setters for the identifying properties.
Partial Module SapGuiSwitch
    Public Function callISAPHTMLControlScripting(ByVal inputValues() As String) As String
        ' CInt throws on a non-numeric selector, so malformed input fails here before any object
        ' is fetched.
        Dim selectionMode As Integer = CInt(inputValues(1))
        Select Case selectionMode
            ' Cases 1, 3 and 4 pass some arguments through ValueOf instead of the raw string.
            Case 1 : GetObject(inputValues(2)).Control(ValueOf(inputValues(3)))
                Return "0"
            Case 2 : GetObject(inputValues(2)).Notify(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"
            Case 3 : GetObject(inputValues(2)).NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), ValueOf(inputValues(5)))
                Return "0"
            Case 4 : GetObject(inputValues(2)).NotifyContainerSink(ValueOf(inputValues(3)))
                Return "0"
            ' The result goes through PutObject, so the caller receives PutObject's string rather
            ' than the state object itself.
            Case 5 : Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            Case 6 : Return GetObject(inputValues(2)).HitTest(CInt(inputValues(3)), CInt(inputValues(4)))
            ' GetRect's result is wrapped by PutObject, as in case 5.
            Case 7 : Return PutObject(GetObject(inputValues(2)).GetRect(inputValues(3)))
            Case 8 : Return GetObject(inputValues(2)).IsReadOnlyCall(CInt(inputValues(3)))
            Case 9 : Return GetObject(inputValues(2)).Name
            Case 10 : Return GetObject(inputValues(2)).Type
            Case 11 : Return GetObject(inputValues(2)).SubType
            Case 12 : Return GetObject(inputValues(2)).Id
            Case 13 : Return GetObject(inputValues(2)).Text
            Case 14 : GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 15 : Return GetObject(inputValues(2)).Tooltip
            Case 16 : Return GetObject(inputValues(2)).Changeable
            Case 17 : GetObject(inputValues(2)).SapEvent(inputValues(3), inputValues(4), inputValues(5))
                Return "0"
            Case 18 : GetObject(inputValues(2)).SelectContextMenuItem(inputValues(3))
                Return "0"
            Case 19 : GetObject(inputValues(2)).ContextMenu()
                Return "0"
            ' An unknown selector returns "0", the same as a successful action, so the return
            ' value alone cannot tell them apart.
            Case Else : Return "0"
        End Select
    End Function
    ''' <summary>
    ''' Selectors here are numbered independently of the first dispatcher, so the same number can
    ''' mean a different member, e.g. 1 is SapEvent here but Control there.
    ''' </summary>
    Public Function callISapHTMLViewer(ByVal inputValues() As String) As String
        Dim selectionMode As Integer = CInt(inputValues(1))
        Select Case selectionMode
            Case 1 : GetObject(inputValues(2)).SapEvent(inputValues(3), inputValues(4), inputValues(5))
                Return "0"
            Case 2 : GetObject(inputValues(2)).SelectContextMenuItem(inputValues(3))
                Return "0"
            Case 3 : GetObject(inputValues(2)).ContextMenu()
                Return "0"
            Case 4 : Return GetObject(inputValues(2)).Name
            Case 5 : GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 6 : Return GetObject(inputValues(2)).Type
            Case 7 : GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 8 : Return GetObject(inputValues(2)).SubType
            Case 9 : GetObject(inputValues(2)).SubType = inputValues(3)
                Return "0"
            Case 10 : Return GetObject(inputValues(2)).Id
            Case 11 : GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 12 : Return GetObject(inputValues(2)).Text
            Case 13 : GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 14 : Return GetObject(inputValues(2)).Tooltip
            Case 15 : GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 16 : Return GetObject(inputValues(2)).Changeable
            ' The text is converted with CBool, so only strings CBool accepts, such as "True" or
            ' "False", avoid an exception.
            Case 17 : GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            ' Unknown selectors fall back to "0", as in the first dispatcher.
            Case Else : Return "0"
        End Select
    End Function
End Module
