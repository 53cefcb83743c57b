' Dispatches operations on a button, with each request given as an array of strings. Element 1
' picks the operation by number, element 2 is passed to GetObject to obtain the target, and
' elements 3 and 4 carry any arguments. Each branch calls a member late-bound on the result, so a
' missing member fails only at run time. Actions and property writes answer "0", and scalar reads
' are converted with CType to String. Reads that yield further objects go through PutObject, whose
' string result the caller can pass back later as element 2.
Partial Module SapGuiSwitch

    ''' <summary>
    ''' CInt on element 1 throws InvalidCastException for non-numeric text before any target is
    ''' looked up. Cases 1 to 42 all read element 2, and elements 3 and 4 are read only by the
    ''' branches that need them.
    ''' </summary>
    Public Function callISapButtonTarget(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            Case 1
                GetObject(inputValues(2)).SetFocus()
                Return "0"
            Case 2
                ' There are two forms of Visualize. This one passes element 4 through ValueOf,
                ' while case 3 passes only the flag. For example, {_, "2", h, "True", x} calls
                ' Visualize(True, ValueOf(x)).
                Return CType(GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4))), String)
            Case 3
                Return CType(GetObject(inputValues(2)).Visualize(CBool(inputValues(3))), String)
            Case 4
                GetObject(inputValues(2)).Press()
                Return "0"
            Case 5
                ' The DumpState result goes through PutObject rather than CType, so the caller
                ' receives PutObject's string for it, not the dumped value as text.
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            Case 6
                Return CType(GetObject(inputValues(2)).Name, String)
            Case 7
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 8
                Return CType(GetObject(inputValues(2)).Type, String)
            Case 9
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 10
                Return CType(GetObject(inputValues(2)).TypeAsNumber, String)
            Case 11
                ' Numeric setters convert with CInt, which rounds "2.5" to 2 by banker's rounding
                ' and throws on non-numeric text. Boolean setters use CBool, which accepts "True"
                ' or "False", or a number where any nonzero value gives True.
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 12
                Return CType(GetObject(inputValues(2)).ContainerType, String)
            Case 13
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 14
                Return CType(GetObject(inputValues(2)).Id, String)
            Case 15
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 16
                Return PutObject(GetObject(inputValues(2)).Parent)
            Case 17
                Return CType(GetObject(inputValues(2)).Text, String)
            Case 18
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 19
                Return CType(GetObject(inputValues(2)).Width, String)
            Case 20
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"
            Case 21
                Return CType(GetObject(inputValues(2)).Height, String)
            Case 22
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"
            Case 23
                Return CType(GetObject(inputValues(2)).ScreenLeft, String)
            Case 24
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"
            Case 25
                Return CType(GetObject(inputValues(2)).ScreenTop, String)
            Case 26
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"
            Case 27
                Return CType(GetObject(inputValues(2)).Tooltip, String)
            Case 28
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 29
                Return CType(GetObject(inputValues(2)).Changeable, String)
            Case 30
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 31
                Return CType(GetObject(inputValues(2)).Modified, String)
            Case 32
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"
            Case 33
                Return CType(GetObject(inputValues(2)).IconName, String)
            Case 34
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case 35
                Return CType(GetObject(inputValues(2)).AccTooltip, String)
            Case 36
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"
            Case 37
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection)
            Case 38
                Return CType(GetObject(inputValues(2)).AccText, String)
            Case 39
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"
            Case 40
                Return CType(GetObject(inputValues(2)).AccTextOnRequest, String)
            Case 41
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"
            Case 42
                ' Like Parent in case 16 and AccLabelCollection in case 37, ParentFrame is
                ' returned through PutObject instead of being converted to text.
                Return PutObject(GetObject(inputValues(2)).ParentFrame)
            ' An unknown operation number gets the same "0" as a successful action and never reads
            ' element 2, so "0" alone does not show that anything ran.
            Case Else
                Return "0"
        End Select
    End Function
End Module
