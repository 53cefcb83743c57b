' Forwards one calendar-control command, packed as a string array, to a GUI object fetched from
' SapGuiController by its id, and hands back a string result. Slot 1 holds the numeric operation
' code and slot 2 the object id; the remaining slots carry that operation's arguments in call
' order. Actions and property writes answer "0", while queries and property reads return whatever
' the target object yields. No state is kept between calls, so each call stands on its own.
Partial Module SapGuiSwitch

    ''' <summary>
    ''' Slot 0 is never read here, so callers may use it freely. The array must reach the highest
    ''' slot the chosen operation reads, or indexing throws IndexOutOfRangeException.
    ''' </summary>
    Public Function callISapCalendar(ByVal inputValues() As String) As String

        ' CInt parses the code and throws InvalidCastException on non-numeric text. For example,
        ' {_, "9", "cal", "3", "5"} selects Case 9 and calls SelectMonth(3, 5) on object "cal",
        ' then returns "0".
        Select Case CInt(inputValues(1))
            Case 1
                ' This branch reads slots 3 through 7, so it needs at least eight elements. The
                ' first three arguments become Integers, and the last two pass through as text.
                SapGuiController.GetObject(inputValues(2)).ContextMenu(CInt(inputValues(3)), CInt(inputValues(4)), CInt(inputValues(5)), inputValues(6), inputValues(7))
                Return "0"
            Case 2
                SapGuiController.GetObject(inputValues(2)).SelectContextMenuItem(inputValues(3))
                Return "0"
            Case 3
                ' Cases 3 to 7, 12 and 13 pass slot 3 unchanged as a string, and the object's
                ' answer becomes the function's String result.
                Return SapGuiController.GetObject(inputValues(2)).GetWeekNumber(inputValues(3))
            Case 4
                Return SapGuiController.GetObject(inputValues(2)).GetDay(inputValues(3))
            Case 5
                Return SapGuiController.GetObject(inputValues(2)).GetMonth(inputValues(3))
            Case 6
                Return SapGuiController.GetObject(inputValues(2)).GetYear(inputValues(3))
            Case 7
                Return SapGuiController.GetObject(inputValues(2)).GetWeekday(inputValues(3))
            Case 8
                ' Three integer arguments come from slots 3, 4 and 5, and each must parse with
                ' CInt.
                Return SapGuiController.GetObject(inputValues(2)).CreateDate(CInt(inputValues(3)), CInt(inputValues(4)), CInt(inputValues(5)))
            Case 9
                SapGuiController.GetObject(inputValues(2)).SelectMonth(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"
            Case 10
                SapGuiController.GetObject(inputValues(2)).SelectWeek(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"
            Case 11
                ' Both range ends pass as raw strings, with no conversion here.
                SapGuiController.GetObject(inputValues(2)).SelectRange(inputValues(3), inputValues(4))
                Return "0"
            Case 12
                Return SapGuiController.GetObject(inputValues(2)).GetColor(inputValues(3))
            Case 13
                Return SapGuiController.GetObject(inputValues(2)).IsWeekend(inputValues(3))
            Case 14
                ' Unlike the neighbouring queries, this one converts its single argument to
                ' Integer.
                Return SapGuiController.GetObject(inputValues(2)).GetColorInfo(CInt(inputValues(3)))
            Case 15
                ' From here to Case 42, odd codes read a property and the following even code
                ' writes the same property from slot 3.
                Return SapGuiController.GetObject(inputValues(2)).Name

            Case 16
                SapGuiController.GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"

            Case 17
                Return SapGuiController.GetObject(inputValues(2)).Type

            Case 18
                SapGuiController.GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"

            Case 19
                Return SapGuiController.GetObject(inputValues(2)).SubType

            Case 20
                SapGuiController.GetObject(inputValues(2)).SubType = inputValues(3)
                Return "0"

            Case 21
                Return SapGuiController.GetObject(inputValues(2)).Id

            Case 22
                SapGuiController.GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"

            Case 23
                Return SapGuiController.GetObject(inputValues(2)).Text

            Case 24
                SapGuiController.GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"

            Case 25
                Return SapGuiController.GetObject(inputValues(2)).Tooltip

            Case 26
                SapGuiController.GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"

            Case 27
                Return SapGuiController.GetObject(inputValues(2)).Changeable

            Case 28
                ' CBool takes "True" or "False", or a numeric string, where "0" gives False and
                ' any other number gives True.
                SapGuiController.GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"

            Case 29
                Return SapGuiController.GetObject(inputValues(2)).FocusDate

            Case 30
                SapGuiController.GetObject(inputValues(2)).FocusDate = inputValues(3)
                Return "0"

            Case 31
                Return SapGuiController.GetObject(inputValues(2)).FirstVisibleDate

            Case 32
                SapGuiController.GetObject(inputValues(2)).FirstVisibleDate = inputValues(3)
                Return "0"

            Case 33
                Return SapGuiController.GetObject(inputValues(2)).SelectionInterval

            Case 34
                SapGuiController.GetObject(inputValues(2)).SelectionInterval = inputValues(3)
                Return "0"

            Case 35
                Return SapGuiController.GetObject(inputValues(2)).horizontal

            Case 36
                ' The new value must parse as an integer, while the other date-related setters
                ' pass slot 3 as plain text.
                SapGuiController.GetObject(inputValues(2)).horizontal = CInt(inputValues(3))
                Return "0"

            Case 37
                Return SapGuiController.GetObject(inputValues(2)).startSelection

            Case 38
                SapGuiController.GetObject(inputValues(2)).startSelection = inputValues(3)
                Return "0"

            Case 39
                Return SapGuiController.GetObject(inputValues(2)).endSelection

            Case 40
                SapGuiController.GetObject(inputValues(2)).endSelection = inputValues(3)
                Return "0"

            Case 41
                Return SapGuiController.GetObject(inputValues(2)).Today

            Case 42
                SapGuiController.GetObject(inputValues(2)).Today = inputValues(3)
                Return "0"

            ' An unrecognised code also answers "0", so callers cannot tell it from a completed
            ' action.
            Case Else
                Return "0"

        End Select

    End Function
End Module
