' Runs one numbered command against a grid-view scripting object and returns the result as a
' string. The caller passes a string array: element 1 picks the command, element 2 goes to
' GetObject to get the target, and later elements are the command's arguments. Each argument is
' converted with CInt or CBool, passed through ValueOf, or handed on as raw text. Because obj is
' declared As Object, every member call is late-bound, so a wrong argument count or a member the
' target lacks fails only at run time. Getters return the member's value, directly or through
' PutObject; actions and setters return "0".
Partial Module SapGuiSwitch

    ''' <summary>
    ''' Nothing is cached between calls: every case resolves the target again from inputValues(2),
    ''' so each call stands alone and element 0 is never read. A missing element throws
    ''' IndexOutOfRangeException, and text that CInt or CBool cannot convert throws
    ''' InvalidCastException. Neither is caught here, so both reach the caller.
    ''' </summary>
    Function callIGridViewCtrlScripting(ByVal inputValues() As String) As String
        Dim obj As Object
        ' CInt parses the command text, so "17" selects Case 17. It also rounds, with halves going
        ' to the even number: "16.5" becomes 16 and "17.5" becomes 18.
        Select Case CInt(inputValues(1)) ' switch command
            Case 1
                obj = GetObject(inputValues(2))
                ' Arguments that are not plain numbers, flags or text go through ValueOf before
                ' the call, rather than as the raw string.
                obj.Control(ValueOf(inputValues(3)))
                Return "0"
            Case 2
                obj = GetObject(inputValues(2))
                obj.Notify(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"
            Case 3
                obj = GetObject(inputValues(2))
                ' CBool accepts "True"/"False" and numeric text, where "0" gives False and any
                ' other number gives True; other text throws before NotifyControlEvent runs.
                obj.NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), ValueOf(inputValues(5)))
                Return "0"
            Case 4
                obj = GetObject(inputValues(2))
                obj.NotifyContainerSink(ValueOf(inputValues(3)))
                Return "0"
            Case 5
                obj = GetObject(inputValues(2))
                ' An object-valued result is not returned as is: it goes through PutObject, and
                ' that function's string is what the caller gets.
                Return PutObject(obj.DumpState(inputValues(3)))
            Case 6
                obj = GetObject(inputValues(2))
                ' The late-bound result is converted to String on return, so a numeric result such
                ' as 3 comes back as "3".
                Return obj.HitTest(CInt(inputValues(3)), CInt(inputValues(4)))
            Case 7
                obj = GetObject(inputValues(2))
                Return PutObject(obj.GetRect(inputValues(3)))
            Case 8
                obj = GetObject(inputValues(2))
                Return obj.IsReadOnlyCall(CInt(inputValues(3)))
            Case 9
                obj = GetObject(inputValues(2))
                Return obj.Name
            Case 10
                obj = GetObject(inputValues(2))
                Return obj.Type
            Case 11
                obj = GetObject(inputValues(2))
                Return obj.SubType
            Case 12
                obj = GetObject(inputValues(2))
                Return obj.Id
            Case 13
                obj = GetObject(inputValues(2))
                Return obj.Text
            Case 14
                obj = GetObject(inputValues(2))
                ' The new text is assigned exactly as received, with no conversion.
                obj.Text = inputValues(3)
                Return "0"
            Case 15
                obj = GetObject(inputValues(2))
                Return obj.Tooltip
            Case 16
                obj = GetObject(inputValues(2))
                ' If the member yields a Boolean, the implicit string conversion on return gives
                ' "True" or "False", not "1" or "0".
                Return obj.Changeable
            Case 17
                obj = GetObject(inputValues(2))
                Return obj.CurrentCellRow
            Case 18
                obj = GetObject(inputValues(2))
                ' The row is converted to Integer, e.g. "4" becomes 4, while the column setter in
                ' Case 20 passes its value as raw text.
                obj.CurrentCellRow = CInt(inputValues(3))
                Return "0"
            Case 19
                obj = GetObject(inputValues(2))
                Return obj.CurrentCellColumn
            Case 20
                obj = GetObject(inputValues(2))
                obj.CurrentCellColumn = inputValues(3)
                Return "0"
            Case 21
                obj = GetObject(inputValues(2))
                ' Collection-valued getters such as this one return through PutObject. The
                ' matching setters (Case 22) and byRef calls (Case 23) convert their argument with
                ' ValueOf, so values move in and out through those two functions.
                Return PutObject(obj.SelectedColumns)
            Case 22
                obj = GetObject(inputValues(2))
                obj.SelectedColumns = ValueOf(inputValues(3))
                Return "0"
            Case 23
                obj = GetObject(inputValues(2))
                obj.SelectedColumnsbyRef(ValueOf(inputValues(3)))
                Return "0"
            Case 24
                obj = GetObject(inputValues(2))
                Return obj.SelectedRows
            Case 25
                obj = GetObject(inputValues(2))
                ' Unlike the column and cell selections, SelectedRows is read and written as plain
                ' text: Case 24 returns it directly and this setter assigns inputValues(3)
                ' unconverted.
                obj.SelectedRows = inputValues(3)
                Return "0"
            Case 26
                obj = GetObject(inputValues(2))
                obj.ClearSelection()
                Return "0"
            Case 27
                obj = GetObject(inputValues(2))
                Return obj.FirstVisibleRow
            Case 28
                obj = GetObject(inputValues(2))
                obj.FirstVisibleRow = CInt(inputValues(3))
                Return "0"
            Case 29
                obj = GetObject(inputValues(2))
                ' Cell commands take the row as an Integer and the column as raw text. For
                ' example, {_, "29", target, "5", "C1"} calls DoubleClick(5, "C1").
                obj.DoubleClick(CInt(inputValues(3)), inputValues(4))
                Return "0"
            Case 30
                obj = GetObject(inputValues(2))
                obj.Click(CInt(inputValues(3)), inputValues(4))
                Return "0"
            Case 31
                obj = GetObject(inputValues(2))
                obj.PressButton(CInt(inputValues(3)), inputValues(4))
                Return "0"
            Case 32
                obj = GetObject(inputValues(2))
                ' Parameterless actions read nothing past inputValues(2), so extra elements are
                ' ignored.
                obj.PressF1()
                Return "0"
            Case 33
                obj = GetObject(inputValues(2))
                obj.CurrentCellMoved()
                Return "0"
            Case 34
                obj = GetObject(inputValues(2))
                obj.PressColumnHeader(inputValues(3))
                Return "0"
            Case 35
                obj = GetObject(inputValues(2))
                obj.SelectionChanged()
                Return "0"
            Case 36
                obj = GetObject(inputValues(2))
                obj.ContextMenu()
                Return "0"
            Case 37
                obj = GetObject(inputValues(2))
                obj.PressToolbarButton(inputValues(3))
                Return "0"
            Case 38
                obj = GetObject(inputValues(2))
                obj.PressToolbarContextButton(inputValues(3))
                Return "0"
            Case 39
                obj = GetObject(inputValues(2))
                obj.PressTotalRow(CInt(inputValues(3)), inputValues(4))
                Return "0"
            Case 40
                obj = GetObject(inputValues(2))
                obj.SelectToolbarMenuItem(inputValues(3))
                Return "0"
            Case 41
                obj = GetObject(inputValues(2))
                obj.PressF4()
                Return "0"
            Case 42
                obj = GetObject(inputValues(2))
                obj.Modified()
                Return "0"
            Case 43
                obj = GetObject(inputValues(2))
                obj.PressEnter()
                Return "0"
            Case 44
                obj = GetObject(inputValues(2))
                ' The argument order here is column first, then width as an Integer, the reverse
                ' of the row-then-column cell commands.
                obj.SetColumnWidth(inputValues(3), CInt(inputValues(4)))
                Return "0"
            Case 45
                obj = GetObject(inputValues(2))
                Return PutObject(obj.ColumnOrder)
            Case 46
                obj = GetObject(inputValues(2))
                obj.ColumnOrder = ValueOf(inputValues(3))
                Return "0"
            Case 47
                obj = GetObject(inputValues(2))
                obj.ColumnOrderbyRef(ValueOf(inputValues(3)))
                Return "0"
            Case 48
                obj = GetObject(inputValues(2))
                obj.SetCurrentCell(CInt(inputValues(3)), inputValues(4))
                Return "0"
            Case 49
                obj = GetObject(inputValues(2))
                Return obj.FirstVisibleColumn
            Case 50
                obj = GetObject(inputValues(2))
                obj.FirstVisibleColumn = inputValues(3)
                Return "0"
            Case 51
                obj = GetObject(inputValues(2))
                Return PutObject(obj.SelectedCells)
            Case 52
                obj = GetObject(inputValues(2))
                obj.SelectedCells = ValueOf(inputValues(3))
                Return "0"
            Case 53
                obj = GetObject(inputValues(2))
                obj.SelectedCellsbyRef(ValueOf(inputValues(3)))
                Return "0"
            Case 54
                obj = GetObject(inputValues(2))
                ' Row is converted with CInt, while both the column and the new cell value are
                ' passed as received text.
                obj.ModifyCell(CInt(inputValues(3)), inputValues(4), inputValues(5))
                Return "0"
            Case 55
                obj = GetObject(inputValues(2))
                ' All three arguments are converted with CInt, so each must be numeric text.
                obj.MoveRows(CInt(inputValues(3)), CInt(inputValues(4)), CInt(inputValues(5)))
                Return "0"
            Case 56
                obj = GetObject(inputValues(2))
                ' The row specification is passed as raw text, and the target object interprets
                ' it; the same holds for Cases 57 and 58.
                obj.InsertRows(inputValues(3))
                Return "0"
            Case 57
                obj = GetObject(inputValues(2))
                obj.DeleteRows(inputValues(3))
                Return "0"
            Case 58
                obj = GetObject(inputValues(2))
                obj.DuplicateRows(inputValues(3))
                Return "0"
            Case 59
                obj = GetObject(inputValues(2))
                ' The third argument goes through CBool, so "True", "False" or numeric text are
                ' accepted, as in Case 3.
                obj.ModifyCheckBox(CInt(inputValues(3)), inputValues(4), CBool(inputValues(5)))
                Return "0"
            Case 60
                obj = GetObject(inputValues(2))
                obj.DoubleClickCurrentCell()
                Return "0"
            Case 61
                obj = GetObject(inputValues(2))
                obj.ClickCurrentCell()
                Return "0"
            Case 62
                obj = GetObject(inputValues(2))
                obj.PressButtonCurrentCell()
                Return "0"
            Case 63
                obj = GetObject(inputValues(2))
                obj.PressTotalRowCurrentCell()
                Return "0"
            Case 64
                obj = GetObject(inputValues(2))
                ' The cell value is returned straight after the late-bound call, without
                ' PutObject, unlike the object-valued getters.
                Return obj.GetCellValue(CInt(inputValues(3)), inputValues(4))
            Case 65
                obj = GetObject(inputValues(2))
                Return obj.Title
            Case 66
                obj = GetObject(inputValues(2))
                Return obj.ToolbarButtonCount
            Case 67
                obj = GetObject(inputValues(2))
                ' Toolbar queries in Cases 67 to 73 take a button index converted with CInt, and
                ' each result is returned directly.
                Return obj.GetToolbarButtonId(CInt(inputValues(3)))
            Case 68
                obj = GetObject(inputValues(2))
                Return obj.GetToolbarButtonIcon(CInt(inputValues(3)))
            Case 69
                obj = GetObject(inputValues(2))
                Return obj.GetToolbarButtonType(CInt(inputValues(3)))
            Case 70
                obj = GetObject(inputValues(2))
                Return obj.GetToolbarButtonEnabled(CInt(inputValues(3)))
            Case 71
                obj = GetObject(inputValues(2))
                Return obj.GetToolbarButtonText(CInt(inputValues(3)))
            Case 72
                obj = GetObject(inputValues(2))
                Return obj.GetToolbarButtonChecked(CInt(inputValues(3)))
            Case 73
                obj = GetObject(inputValues(2))
                Return obj.GetToolbarButtonTooltip(CInt(inputValues(3)))
            Case 74
                obj = GetObject(inputValues(2))
                Return obj.FrozenColumnCount
            Case 75
                obj = GetObject(inputValues(2))
                Return obj.GetCellChangeable(CInt(inputValues(3)), inputValues(4))
            Case 76
                obj = GetObject(inputValues(2))
                Return obj.GetCellType(CInt(inputValues(3)), inputValues(4))
            Case 77
                obj = GetObject(inputValues(2))
                Return obj.GetCellCheckBoxChecked(CInt(inputValues(3)), inputValues(4))
            Case 78
                obj = GetObject(inputValues(2))
                Return obj.RowCount
            Case 79
                obj = GetObject(inputValues(2))
                Return obj.ColumnCount
            Case 80
                obj = GetObject(inputValues(2))
                ' The column titles come back through PutObject, as do the other object results.
                Return PutObject(obj.GetColumnTitles(inputValues(3)))
            Case 81
                obj = GetObject(inputValues(2))
                Return obj.GetDisplayedColumnTitle(inputValues(3))
            Case 82
                obj = GetObject(inputValues(2))
                Return obj.GetColumnTooltip(inputValues(3))
            Case 83
                obj = GetObject(inputValues(2))
                Return obj.SelectionMode
            Case 84
                obj = GetObject(inputValues(2))
                Return obj.VisibleRowCount
            Case 85
                obj = GetObject(inputValues(2))
                obj.SelectAll()
                Return "0"
            Case 86
                obj = GetObject(inputValues(2))
                obj.SelectColumn(inputValues(3))
                Return "0"
            Case 87
                obj = GetObject(inputValues(2))
                obj.DeselectColumn(inputValues(3))
                Return "0"
            ' An unrecognised command number also returns "0", so the caller cannot tell it apart
            ' from a successful action or setter.
            Case Else
                Return "0"
        End Select
    End Function


End Module
