Partial Module SapGuiSwitch

    ''' <summary>
    ''' Dispatches one command against a table object. inputValues(1) is the command number,
    ''' inputValues(2) is the handle of the target object, and any arguments start at
    ''' inputValues(3). Every result comes back as a String.
    ''' </summary>
    Public Function callISapTableControlTarget(ByVal inputValues() As String) As String
        ' A command number that is not numeric makes CInt throw, and so does any index past the
        ' end of a short array. The method catches neither.
        Select Case CInt(inputValues(1))

            ' Commands with no return value report "0" once the call has finished. If the call
            ' fails, it throws instead.
            Case 1 'SetFocus
                GetObject(inputValues(2)).SetFocus()
                Return "0"
            Case 2 'Visualize
                ' This is the two-argument form of Visualize. Case 3 is the same call without
                ' inputValues(4).
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4))) 'Returns String
            Case 3 'Visualize
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3))) 'Returns String
            Case 4 'FindById
                ' Object results are not returned directly. PutObject stores the object and
                ' returns a handle string, which a later command can pass back in inputValues(2).
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4)))) 'Returns GuiComponent
            Case 5 'FindById
                ' This is the one-argument form of FindById. It needs no inputValues(4).
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3))) 'Returns GuiComponent
            Case 6 'FindByName
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4))) 'Returns GuiComponent
            Case 7 'FindByNameEx
                ' Here inputValues(4) is converted with CInt, whereas FindByName in case 6 passes
                ' it through as a string.
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4)))) 'Returns GuiComponent
            Case 8 'FindAllByName
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4))) 'Returns GuiComponentCollection
            Case 9 'FindAllByNameEx
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4)))) 'Returns GuiComponentCollection
            Case 10 'ReorderTable
                GetObject(inputValues(2)).ReorderTable(inputValues(3)) ' Returns Void
                Return "0"
            Case 11 'ConfigureLayout
                GetObject(inputValues(2)).ConfigureLayout() ' Returns Void
                Return "0"
            Case 12 'GetAbsoluteRow
                Return PutObject(GetObject(inputValues(2)).GetAbsoluteRow(CInt(inputValues(3)))) 'Returns GuiTableRow
            Case 13 'DumpState
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3))) 'Returns GuiCollection
            Case 14 'SelectAllColumns
                GetObject(inputValues(2)).SelectAllColumns() ' Returns Void
                Return "0"
            Case 15 'Name - Getter
                Return GetObject(inputValues(2)).Name 'Returns String
            Case 16 'Name - Setter
                GetObject(inputValues(2)).Name = inputValues(3) ' Returns Void
                Return "0"
            Case 17 'Type - Getter
                Return GetObject(inputValues(2)).Type 'Returns String
            Case 18 'Type - Setter
                GetObject(inputValues(2)).Type = inputValues(3) ' Returns Void
                Return "0"
            Case 19 'TypeAsNumber - Getter
                ' The Int32 result is converted to its decimal string, so 42 comes back as "42".
                Return GetObject(inputValues(2)).TypeAsNumber 'Returns Int32
            Case 20 'TypeAsNumber - Setter
                ' CInt rounds halves to the even number, so "2.5" becomes 2 and "3.5" becomes 4.
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3)) 'Returns Void
                Return "0"
            Case 21 'ContainerType - Getter
                ' A Boolean result converts to "True" or "False", not "1" or "0".
                Return GetObject(inputValues(2)).ContainerType 'Returns Boolean
            Case 22 'ContainerType - Setter
                ' CBool accepts "True" or "False" in any case, and also numeric strings. "0"
                ' becomes False and any other number becomes True.
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3)) ' Returns Void
                Return "0"
            Case 23 'Id - Getter
                Return GetObject(inputValues(2)).Id 'Returns String
            Case 24 'Id - Setter
                GetObject(inputValues(2)).Id = inputValues(3) ' Returns Void
                Return "0"
            Case 25 'Parent
                Return PutObject(GetObject(inputValues(2)).Parent) 'Returns GuiComponent
            Case 26 'Text - Getter
                Return GetObject(inputValues(2)).Text 'Returns String
            Case 27 'Text - Setter
                GetObject(inputValues(2)).Text = inputValues(3) ' Returns Void
                Return "0"
            Case 28 'Width - Getter
                Return GetObject(inputValues(2)).Width 'Returns Int32
            Case 29 'Width - Setter
                GetObject(inputValues(2)).Width = CInt(inputValues(3)) 'Returns Void
                Return "0"
            Case 30 'Height - Getter
                Return GetObject(inputValues(2)).Height 'Returns Int32
            Case 31 'Height - Setter
                GetObject(inputValues(2)).Height = CInt(inputValues(3)) 'Returns Void
                Return "0"
            Case 32 'ScreenLeft - Getter
                Return GetObject(inputValues(2)).ScreenLeft 'Returns Int32
            Case 33 'ScreenLeft - Setter
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3)) 'Returns Void
                Return "0"
            Case 34 'ScreenTop - Getter
                Return GetObject(inputValues(2)).ScreenTop 'Returns Int32
            Case 35 'ScreenTop - Setter
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3)) 'Returns Void
                Return "0"
            Case 36 'Tooltip - Getter
                Return GetObject(inputValues(2)).Tooltip 'Returns String
            Case 37 'Tooltip - Setter
                GetObject(inputValues(2)).Tooltip = inputValues(3) ' Returns Void
                Return "0"
            Case 38 'Changeable - Getter
                Return GetObject(inputValues(2)).Changeable 'Returns Boolean
            Case 39 'Changeable - Setter
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3)) ' Returns Void
                Return "0"
            Case 40 'Modified - Getter
                Return GetObject(inputValues(2)).Modified 'Returns Boolean
            Case 41 'Modified - Setter
                GetObject(inputValues(2)).Modified = CBool(inputValues(3)) ' Returns Void
                Return "0"
            Case 42 'IconName - Getter
                Return GetObject(inputValues(2)).IconName 'Returns String
            Case 43 'IconName - Setter
                GetObject(inputValues(2)).IconName = inputValues(3) ' Returns Void
                Return "0"
            Case 44 'AccTooltip - Getter
                Return GetObject(inputValues(2)).AccTooltip 'Returns String
            Case 45 'AccTooltip - Setter
                GetObject(inputValues(2)).AccTooltip = inputValues(3) ' Returns Void
                Return "0"
            Case 46 'AccLabelCollection
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection) 'Returns GuiComponentCollection
            Case 47 'AccText - Getter
                Return GetObject(inputValues(2)).AccText 'Returns String
            Case 48 'AccText - Setter
                GetObject(inputValues(2)).AccText = inputValues(3) ' Returns Void
                Return "0"
            Case 49 'AccTextOnRequest - Getter
                Return GetObject(inputValues(2)).AccTextOnRequest 'Returns String
            Case 50 'AccTextOnRequest - Setter
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3) ' Returns Void
                Return "0"
            Case 51 'ParentFrame
                Return PutObject(GetObject(inputValues(2)).ParentFrame) 'Returns GuiComponent
            Case 52 'Children
                Return PutObject(GetObject(inputValues(2)).Children) 'Returns GuiComponentCollection
            Case 53 'ColSelectMode - Getter
                Return GetObject(inputValues(2)).ColSelectMode 'Returns Int32
            Case 54 'ColSelectMode - Setter
                GetObject(inputValues(2)).ColSelectMode = CInt(inputValues(3)) 'Returns Void
                Return "0"
            Case 55 'Columns
                Return PutObject(GetObject(inputValues(2)).Columns) 'Returns GuiComponentCollection
            Case 56 'RowSelectMode - Getter
                Return GetObject(inputValues(2)).RowSelectMode 'Returns Int32
            Case 57 'RowSelectMode - Setter
                GetObject(inputValues(2)).RowSelectMode = CInt(inputValues(3)) 'Returns Void
                Return "0"
            Case 58 'Rows
                Return PutObject(GetObject(inputValues(2)).Rows) 'Returns GuiTableRowCollection
            Case 59 'VerticalScrollbar
                Return PutObject(GetObject(inputValues(2)).VerticalScrollbar) 'Returns GuiScrollbar
            Case 60 'HorizontalScrollbar
                Return PutObject(GetObject(inputValues(2)).HorizontalScrollbar) 'Returns GuiScrollbar
            Case 61 'TableFieldName - Getter
                Return GetObject(inputValues(2)).TableFieldName 'Returns String
            Case 62 'TableFieldName - Setter
                GetObject(inputValues(2)).TableFieldName = inputValues(3) ' Returns Void
                Return "0"
            Case 63 'CurrentCol - Getter
                Return GetObject(inputValues(2)).CurrentCol 'Returns Int32
            Case 64 'CurrentCol - Setter
                GetObject(inputValues(2)).CurrentCol = CInt(inputValues(3)) 'Returns Void
                Return "0"
            Case 65 'CurrentRow - Getter
                Return GetObject(inputValues(2)).CurrentRow 'Returns Int32
            Case 66 'CurrentRow - Setter
                GetObject(inputValues(2)).CurrentRow = CInt(inputValues(3)) 'Returns Void
                Return "0"
            ' An unknown command number also returns "0", so the caller cannot tell it apart from
            ' a successful void command.
            Case Else 'Just return 0
                Return "0"
        End Select
    End Function

End Module
