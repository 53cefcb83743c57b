' Translates one text-encoded command into a call on a grid view object and returns the outcome as
' a string. Element 1 of inputValues holds the opcode and element 2 is handed to GetObject to find
' the target; elements 3 to 5 hold the call's arguments, and element 0 is not read here. Actions
' return "0", and queries return the member's own result. Array results go out through PutObject,
' and array arguments come in through ValueOf, so neither crosses as plain text. No handler is
' present, so a failed conversion or a failing call throws to the caller instead of returning a
' code.
Partial Module SapGuiSwitch

    Function callISapGridViewTarget(ByVal inputValues() As String) As String

        ' CInt turns the opcode text into a number and throws on text that isn't numeric. For
        ' example, {x, "11", target, "4", "COL1"} picks case 11 and runs Click(4, "COL1") on the
        ' resolved object.
        Select Case CInt(inputValues(1))
            Case 1
                ' Opcodes 1 to 9 take no arguments, so only elements 1 and 2 must be present. Each
                ' one fires the named action and reports "0" on return.
                GetObject(inputValues(2)).PressF1()
                Return "0"
            Case 2
                GetObject(inputValues(2)).PressF4()
                Return "0"
            Case 3
                GetObject(inputValues(2)).PressEnter()
                Return "0"
            Case 4
                GetObject(inputValues(2)).CurrentCellMoved()
                Return "0"
            Case 5
                GetObject(inputValues(2)).SelectionChanged()
                Return "0"
            Case 6
                GetObject(inputValues(2)).ClearSelection()
                Return "0"
            Case 7
                GetObject(inputValues(2)).SelectAll()
                Return "0"
            Case 8
                GetObject(inputValues(2)).ContextMenu()
                Return "0"
            Case 9
                GetObject(inputValues(2)).Modified()
                Return "0"

            Case 10 'DoubleClick(ARow/integer, AColumn/string)
                ' Opcodes 10 to 20 address one cell. Element 3 is converted with CInt to the row,
                ' and element 4 passes through unchanged as the column name. A row that isn't
                ' numeric throws before the target is called.
                GetObject(inputValues(2)).DoubleClick(CInt(inputValues(3)), inputValues(4))
                Return "0"
            Case 11 'Click(ARow/integer, AColumn/string)
                GetObject(inputValues(2)).Click(CInt(inputValues(3)), inputValues(4))
                Return "0"
            Case 12 'PressButton(ARow/integer, AColumn/string)
                GetObject(inputValues(2)).PressButton(CInt(inputValues(3)), inputValues(4))
                Return "0"
            Case 13 'GetCellValue(ARow/integer, AColumn/string)
                ' Queries return the member's result in place of "0". That result is converted to
                ' String on return, so a Boolean such as the one from case 16 or 18 comes back as
                ' its True or False text.
                Return GetObject(inputValues(2)).GetCellValue(CInt(inputValues(3)), inputValues(4))
            Case 14 'PressTotalRow(ARow/integer, AColumn/string)
                GetObject(inputValues(2)).PressTotalRow(CInt(inputValues(3)), inputValues(4))
                Return "0"
            Case 15 'SetCurrentCell(ARow/integer, AColumn/string)
                GetObject(inputValues(2)).SetCurrentCell(CInt(inputValues(3)), inputValues(4))
                Return "0"
            Case 16 'GetCellChangeable(ARow/integer, AColumn/string) as boolean
                Return GetObject(inputValues(2)).GetCellChangeable(CInt(inputValues(3)), inputValues(4))
            Case 17 'GetCellType(ARow/integer, AColumn/string) as string
                Return GetObject(inputValues(2)).GetCellType(CInt(inputValues(3)), inputValues(4))
            Case 18 'GetCellCheckBoxChecked(ARow/integer, AColumn/string) as boolean
                Return GetObject(inputValues(2)).GetCellCheckBoxChecked(CInt(inputValues(3)), inputValues(4))
            Case 19 'ModifyCell(ARow/integer, AColumn/string, AText/string)
                ' Element 5 is the new cell text, so this opcode needs an array of at least six
                ' elements. A shorter array throws IndexOutOfRangeException.
                GetObject(inputValues(2)).ModifyCell(CInt(inputValues(3)), inputValues(4), inputValues(5))
                Return "0"
            Case 20 'ModifyCheckBox(ARow/integer, AColumn/string, AChecked/boolean)
                ' CBool converts element 5 to the checked state. Text that isn't a valid Boolean
                ' throws before the cell is touched.
                GetObject(inputValues(2)).ModifyCheckBox(CInt(inputValues(3)), inputValues(4), CBool(inputValues(5)))
                Return "0"
            Case 21 'PressToolbarButton(AButtonId/string)
                GetObject(inputValues(2)).PressToolbarButton(inputValues(3))
                Return "0"
            Case 22 'PressToolbarContextButton(AButtonId/string)
                GetObject(inputValues(2)).PressToolbarContextButton(inputValues(3))
                Return "0"
            Case 23 'SelectToolbarMenuItem(AMenuId/string)
                GetObject(inputValues(2)).SelectToolbarMenuItem(inputValues(3))
                Return "0"
            Case 24 'SetColumnWidth(AColumnName/string, AWidth/integer)
                ' Unlike the cell opcodes, the column name comes first here, in element 3, and the
                ' width in element 4 is the one converted with CInt.
                GetObject(inputValues(2)).SetColumnWidth(inputValues(3), CInt(inputValues(4)))
                Return "0"
            Case 25 'MoveRows(AStartIndex/integer, ACount/integer, ADestinationIndex/integer)
                ' All three arguments are converted with CInt: start in element 3, count in
                ' element 4 and destination in element 5. A conversion error in any of them stops
                ' the call.
                GetObject(inputValues(2)).MoveRows(CInt(inputValues(3)), CInt(inputValues(4)), CInt(inputValues(5)))
                Return "0"
            Case 26 'InsertRows(ARowIndex/integer)
                ' Cases 26 to 28 pass element 3 as the raw string with no CInt. Any conversion to
                ' a row index is left to the called member.
                GetObject(inputValues(2)).InsertRows(inputValues(3))
                Return "0"
            Case 27 'DeleteRows(ARowIndex/integer)
                GetObject(inputValues(2)).DeleteRows(inputValues(3))
                Return "0"
            Case 28 'DuplicateRows(ARowIndex/integer)
                GetObject(inputValues(2)).DuplicateRows(inputValues(3))
                Return "0"

            Case 29 'DoubleClickCurrentCell()
                ' Opcodes 29 to 32 act on whichever cell is current. SetCurrentCell (case 15) or
                ' the CurrentCellRow and CurrentCellColumn setters (cases 68 and 70) decide which
                ' cell that is.
                GetObject(inputValues(2)).DoubleClickCurrentCell()
                Return "0"
            Case 30 'ClickCurrentCell()
                GetObject(inputValues(2)).ClickCurrentCell()
                Return "0"
            Case 31 'PressButtonCurrentCell()
                GetObject(inputValues(2)).PressButtonCurrentCell()
                Return "0"
            Case 32 'PressTotalRowCurrentCell()
                GetObject(inputValues(2)).PressTotalRowCurrentCell()
                Return "0"

                'Column functions - collection/by index versions

            Case 33 'GetToolbarButtonId(AIndex/integer) as string
                ' Opcodes 33 to 39 read one toolbar button by index, converted with CInt from
                ' element 3. ToolbarButtonCount (case 85) reports how many there are.
                Return GetObject(inputValues(2)).GetToolbarButtonId(CInt(inputValues(3)))
            Case 34 'GetToolbarButtonIcon(AIndex/integer) as string
                Return GetObject(inputValues(2)).GetToolbarButtonIcon(CInt(inputValues(3)))
            Case 35 'GetToolbarButtonType(AIndex/integer) as string (pushbutton, separator, check, radio, menu, input field (dropdown entry list), menu and button)
                Return GetObject(inputValues(2)).GetToolbarButtonType(CInt(inputValues(3)))
            Case 36 'GetToolbarButtonEnabled(AIndex/integer) as string
                Return GetObject(inputValues(2)).GetToolbarButtonEnabled(CInt(inputValues(3)))
            Case 37 'GetToolbarButtonText(AIndex/integer) as string
                Return GetObject(inputValues(2)).GetToolbarButtonText(CInt(inputValues(3)))
            Case 38 'GetToolbarButtonChecked(AIndex/integer) as string
                Return GetObject(inputValues(2)).GetToolbarButtonChecked(CInt(inputValues(3)))
            Case 39 'GetToolbarButtonTooltip(AIndex/integer) as string
                Return GetObject(inputValues(2)).GetToolbarButtonTooltip(CInt(inputValues(3)))

            Case 40 'PressColumnHeader(AColumnName/string)
                GetObject(inputValues(2)).PressColumnHeader(inputValues(3))
                Return "0"
            Case 41 'GetColumnTitles(ACount/integer) as string() ref ACount
                ' The titles come back as an array, so they are passed to PutObject and its result
                ' is returned instead of the array itself. Element 3 is handed over as text.
                Return PutObject(GetObject(inputValues(2)).GetColumnTitles(inputValues(3)))
            Case 42 'GetDisplayedColumnTitle(AColumnName/string) as string
                Return GetObject(inputValues(2)).GetDisplayedColumnTitle(inputValues(3))
            Case 43 'GetColumnTooltip(AColumnName/string) as string
                Return GetObject(inputValues(2)).GetColumnTooltip(inputValues(3))
            Case 44 'GetColumnSortType(AColumnName/string) as string
                Return GetObject(inputValues(2)).GetColumnSortType(inputValues(3))
            Case 45 'IsColumnFiltered(AColumnName/string) as boolean
                Return GetObject(inputValues(2)).IsColumnFiltered(inputValues(3))
            Case 46 'GetColumnTotalType(AColumnName/string) as string
                Return GetObject(inputValues(2)).GetColumnTotalType(inputValues(3))
            Case 47 'IsColumnKey(AColumnName/string) as boolean
                Return GetObject(inputValues(2)).IsColumnKey(inputValues(3))
            Case 48 'SelectColumn(AColumnName/string)
                GetObject(inputValues(2)).SelectColumn(inputValues(3))
                Return "0"
            Case 49 'DeselectColumn(AColumnName/string)
                GetObject(inputValues(2)).DeselectColumn(inputValues(3))
                Return "0"

                'Collection/by index functions

            Case 50 'GetColorInfo(ARowIndex/integer) as string
                ' The row index is converted with CInt here. Case 51 passes its row as the raw
                ' string instead.
                Return GetObject(inputValues(2)).GetColorInfo(CInt(inputValues(3)))
            Case 51 'GetSymbolInfo(ARow/integer) as string
                Return GetObject(inputValues(2)).GetSymbolInfo(inputValues(3))
            Case 52 'GetRowTotalLevel(AIndex/integer) as integer (-1=no total row, 0=grand total row)
                ' The integer level is returned as text. For example, a grand total row gives "0"
                ' and a row with no total gives "-1".
                Return GetObject(inputValues(2)).GetRowTotalLevel(CInt(inputValues(3)))

                'Others

            Case 53 'Name
                ' From 53 to 96 the opcodes come in pairs on one property. The odd opcode reads it
                ' and the even opcode writes element 3 to it. For example, 89 reads RowCount and
                ' 90 assigns CInt of element 3 to it.
                Return GetObject(inputValues(2)).Name()
            Case 54 'Name
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 55 'Type as string
                Return GetObject(inputValues(2)).Type()
            Case 56 'Type as string
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 57 'SubType
                Return GetObject(inputValues(2)).SubType()
            Case 58 'SubType
                GetObject(inputValues(2)).SubType = inputValues(3)
                Return "0"
            Case 59 'Id
                Return GetObject(inputValues(2)).Id()
            Case 60 'Id
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 61 'Text
                Return GetObject(inputValues(2)).Text()
            Case 62 'Text
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 63 'Tooltip
                Return GetObject(inputValues(2)).Tooltip()
            Case 64 'Tooltip
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 65 'Changeable
                Return GetObject(inputValues(2)).Changeable()
            Case 66 'Changeable
                ' Writes to Boolean properties go through CBool and writes to integer properties
                ' go through CInt. Other properties receive element 3 as text.
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 67 'CurrentCellRow
                Return GetObject(inputValues(2)).CurrentCellRow()
            Case 68 'CurrentCellRow
                GetObject(inputValues(2)).CurrentCellRow = CInt(inputValues(3))
                Return "0"
            Case 69 'CurrentCellColumn
                Return GetObject(inputValues(2)).CurrentCellColumn()
            Case 70 'CurrentCellColumn
                GetObject(inputValues(2)).CurrentCellColumn = inputValues(3)
                Return "0"
            Case 71 'SelectedColumns as string()
                ' The selected columns are an array, so the read returns PutObject's result, as in
                ' case 41.
                Return PutObject(GetObject(inputValues(2)).SelectedColumns())
            Case 72 'SelectedColumns as string()
                ' The write side takes its array from ValueOf(element 3), never from the raw text.
                ' ColumnOrder (case 78) and SelectedCells (case 82) follow the same pattern.
                GetObject(inputValues(2)).SelectedColumns = ValueOf(inputValues(3))
                Return "0"
            Case 73 'SelectedRows
                Return GetObject(inputValues(2)).SelectedRows()
            Case 74 'SelectedRows
                ' SelectedRows is read and written as plain text, with no PutObject or ValueOf.
                ' Whatever format the target uses passes straight through.
                GetObject(inputValues(2)).SelectedRows = inputValues(3)
                Return "0"
            Case 75 'FirstVisibleRow
                Return GetObject(inputValues(2)).FirstVisibleRow()
            Case 76 'FirstVisibleRow
                GetObject(inputValues(2)).FirstVisibleRow = CInt(inputValues(3))
                Return "0"
            Case 77 'ColumnOrder as string()
                Return PutObject(GetObject(inputValues(2)).ColumnOrder())
            Case 78 'ColumnOrder as string()
                GetObject(inputValues(2)).ColumnOrder = ValueOf(inputValues(3))
                Return "0"
            Case 79 'FirstVisibleColumn
                Return GetObject(inputValues(2)).FirstVisibleColumn()
            Case 80 'FirstVisibleColumn
                GetObject(inputValues(2)).FirstVisibleColumn = inputValues(3)
                Return "0"
            Case 81 'SelectedCells as string()
                Return PutObject(GetObject(inputValues(2)).SelectedCells())
            Case 82 'SelectedCells as string()
                GetObject(inputValues(2)).SelectedCells = ValueOf(inputValues(3))
                Return "0"
            Case 83 'Title
                Return GetObject(inputValues(2)).Title()
            Case 84 'Title
                GetObject(inputValues(2)).Title = inputValues(3)
                Return "0"
            Case 85 'ToolbarButtonCount
                Return GetObject(inputValues(2)).ToolbarButtonCount()
            Case 86 'ToolbarButtonCount
                GetObject(inputValues(2)).ToolbarButtonCount = CInt(inputValues(3))
                Return "0"
            Case 87 'FrozenColumnCount
                Return GetObject(inputValues(2)).FrozenColumnCount()
            Case 88 'FrozenColumnCount
                GetObject(inputValues(2)).FrozenColumnCount = CInt(inputValues(3))
                Return "0"
            Case 89 'RowCount
                Return GetObject(inputValues(2)).RowCount()
            Case 90 'RowCount
                GetObject(inputValues(2)).RowCount = CInt(inputValues(3))
                Return "0"
            Case 91 'ColumnCount
                Return GetObject(inputValues(2)).ColumnCount()
            Case 92 'ColumnCount
                GetObject(inputValues(2)).ColumnCount = CInt(inputValues(3))
                Return "0"
            Case 93 'SelectionMode
                Return GetObject(inputValues(2)).SelectionMode()
            Case 94 'SelectionMode
                GetObject(inputValues(2)).SelectionMode = inputValues(3)
                Return "0"
            Case 95 'VisibleRowCount
                Return GetObject(inputValues(2)).VisibleRowCount()
            Case 96 'VisibleRowCount
                GetObject(inputValues(2)).VisibleRowCount = CInt(inputValues(3))
                Return "0"

            Case Else
                ' Any opcode outside 1 to 96 does nothing. It returns the same "0" as a completed
                ' action, so the caller gets no separate signal that the opcode was not
                ' recognised.
                Return "0"
        End Select

    End Function

End Module
