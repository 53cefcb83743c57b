' Turns string-encoded requests into late-bound member calls: each function reads an operation
' code from element 1, fetches a target with GetObject from element 2 and, for setters or calls
' with arguments, converts element 3 or later with CInt, CBool or ValueOf. Plain results come back
' as their implicit string conversion, while object results pass through PutObject and its string
' is returned instead. Setters, calls without a result and unrecognised codes all return "0".
' Element 0 is never read. The two functions share GetObject, PutObject and ValueOf but number
' their operations independently, so the same code names different members in each.
Partial Module SapGuiSwitch
    ''' <summary>
    ''' Codes 1 to 54 map to combo box methods and properties. The array needs at least three
    ''' elements, four for setters, code 3 and code 4, and five for code 2, or indexing throws. The
    ''' code is converted by CInt before anything else runs, so text such as "x" throws before
    ''' GetObject is called.
    ''' </summary>
    Public Function callISapComboBoxTarget(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            Case 1
                GetObject(inputValues(2)).SetFocus()
                Return "0"
            Case 2
                ' Code 2 is the only call taking a second argument, and that argument is resolved
                ' through ValueOf rather than passed as raw text.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))
            Case 3
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))
            Case 4
                ' DumpState receives element 3 as plain text, and because its result is an object
                ' it is handed to PutObject.
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            Case 5
                GetObject(inputValues(2)).SetKeySpace()
                Return "0"
            Case 6
                Return GetObject(inputValues(2)).Name
            Case 7
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 8
                Return GetObject(inputValues(2)).Type
            Case 9
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 10
                ' A numeric result is returned by implicit conversion, so a value of 34 becomes
                ' "34". Boolean getters such as ContainerType come back as "True" or "False".
                Return GetObject(inputValues(2)).TypeAsNumber
            Case 11
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 12
                Return GetObject(inputValues(2)).ContainerType
            Case 13
                ' CBool accepts "True"/"False" and numeric text, so "1" sets True and "0" sets
                ' False. Other text throws.
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 14
                Return GetObject(inputValues(2)).Id
            Case 15
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 16
                Return PutObject(GetObject(inputValues(2)).Parent)
            Case 17
                Return GetObject(inputValues(2)).Text
            Case 18
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 19
                Return GetObject(inputValues(2)).Width
            Case 20
                ' IsListBoxActive returns the boolean's string form, while code 54 returns the
                ' current list box entry through PutObject.
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"
            Case 21
                Return GetObject(inputValues(2)).Height
            Case 22
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"
            Case 23
                Return GetObject(inputValues(2)).ScreenLeft
            Case 24
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"
            Case 25
                Return GetObject(inputValues(2)).ScreenTop
            Case 26
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"
            Case 27
                Return GetObject(inputValues(2)).Tooltip
            Case 28
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 29
                Return GetObject(inputValues(2)).Changeable
            Case 30
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 31
                Return GetObject(inputValues(2)).Modified
            Case 32
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"
            Case 33
                Return GetObject(inputValues(2)).IconName
            Case 34
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case 35
                Return GetObject(inputValues(2)).AccTooltip
            Case 36
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"
            Case 37
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection)
            Case 38
                Return GetObject(inputValues(2)).AccText
            Case 39
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"
            Case 40
                Return GetObject(inputValues(2)).AccTextOnRequest
            Case 41
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"
            Case 42
                Return PutObject(GetObject(inputValues(2)).ParentFrame)
            Case 43
                Return PutObject(GetObject(inputValues(2)).LeftLabel)
            Case 44
                Return PutObject(GetObject(inputValues(2)).RightLabel)
            Case 45
                Return GetObject(inputValues(2)).Required
            Case 46
                GetObject(inputValues(2)).Required = CBool(inputValues(3))
                Return "0"
            Case 47
                Return GetObject(inputValues(2)).Key
            Case 48
                GetObject(inputValues(2)).Key = inputValues(3)
                Return "0"
            Case 49
                Return GetObject(inputValues(2)).Value
            Case 50
                GetObject(inputValues(2)).Value = inputValues(3)
                Return "0"
            Case 51
                Return PutObject(GetObject(inputValues(2)).Entries)
            Case 52
                Return GetObject(inputValues(2)).IsListBoxActive
            Case 53
                GetObject(inputValues(2)).IsListBoxActive = CBool(inputValues(3))
                Return "0"
            Case 54
                Return PutObject(GetObject(inputValues(2)).CurListBoxEntry)
            ' Unknown codes such as 0 or 55 return "0" without calling GetObject, which is the
            ' same reply a successful setter gives.
            Case Else
                Return "0"
        End Select
    End Function

    ''' <summary>
    ''' Codes 1 to 12 cover the generic component members. They follow the same getter-then-setter
    ''' pairing and the same array-length needs as the combo box dispatcher, with element 3 read
    ''' only by setters.
    ''' </summary>
    Public Function callISapComponentTarget(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            Case 1
                Return GetObject(inputValues(2)).Name
            Case 2
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 3
                Return GetObject(inputValues(2)).Type
            Case 4
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 5
                Return GetObject(inputValues(2)).TypeAsNumber
            Case 6
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 7
                Return GetObject(inputValues(2)).ContainerType
            Case 8
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 9
                Return GetObject(inputValues(2)).Id
            Case 10
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 11
                Return PutObject(GetObject(inputValues(2)).Parent)
            Case 12
                ' Unlike code 16 of the combo box dispatcher, which only reads Parent, this code
                ' assigns it. Element 3 goes through ValueOf, the same path code 2 above uses,
                ' instead of being assigned as text.
                GetObject(inputValues(2)).Parent = ValueOf(inputValues(3))
                Return "0"
            ' Any unrecognised code returns "0" without touching GetObject.
            Case Else
                Return "0"
        End Select
    End Function

End Module
