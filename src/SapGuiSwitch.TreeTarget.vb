' Dispatches one command, already split into string fields, to a single member of a tree control:
' field 1 picks the operation and field 2 is the target ID handed to GetObject to get the object
' to act on. The remaining fields are that operation's arguments, converted with CInt or CBool
' where the member takes a number or flag, and with ValueOf for the column order. Actions and
' property setters return "0", while queries return the member's own value, except that results
' from the column, node and selection collection members and ColumnOrder go through PutObject
' first. No state is kept here between calls, and each call passes its target ID to GetObject
' again.
Partial Module SapGuiSwitch

    ''' <summary>
    ''' Index 0 of the array is never read here; the code sits at index 1, so the field layouts in
    ''' the case comments map onto indexes 1 and up. A case that reads index n needs an array of at
    ''' least n + 1 entries, or the access throws IndexOutOfRangeException before the member is
    ''' called; for example case 5 reads up to index 5 and so needs six entries.
    ''' </summary>
    Function callISapTreeTarget(ByVal inputValues() As String) As String

        ' CInt turns the code text into the case number, so "12" selects case 12. Text that is not
        ' numeric throws InvalidCastException before any object is looked up, and fractional text
        ' is rounded to even, so "2.5" becomes 2 and "3.5" becomes 4.
        Select Case CInt(inputValues(1))

#Region "ISapTree"

            ' Every action case has this shape: the With block calls GetObject once, calls one
            ' member on the result and then returns "0". Any exception from GetObject or from the
            ' member leaves the function, so "0" is only returned when the call completed.
            Case 1 'DoubleClickNodeMethod = "1,TargetID,Node"
                With GetObject(inputValues(2))
                    .DoubleClickNode(inputValues(3))
                End With
                Return "0"

            Case 2 'DefaultContextMenuMethod = "2,TargetID"
                With GetObject(inputValues(2))
                    .DefaultContextMenu()
                End With
                Return "0"

            Case 3 'NodeContextMenuMethod = "3,TargetID,Node"
                With GetObject(inputValues(2))
                    .NodeContextMenu(inputValues(3))
                End With
                Return "0"

            Case 4 'PressButtonMethod = "4,TargetID,Node,ButtonName"
                With GetObject(inputValues(2))
                    .PressButton(inputValues(3), inputValues(4))
                End With
                Return "0"

            ' CBool accepts "True" or "False" in any letter case, and numeric text too, where "0"
            ' gives False and any other number gives True. Any other text throws
            ' InvalidCastException and the checkbox is not changed.
            Case 5 'ChangeCheckboxMethod = "5,TargetID,Node,ButtonName,True"
                With GetObject(inputValues(2))
                    .ChangeCheckbox(inputValues(3), inputValues(4), CBool(inputValues(5)))
                End With
                Return "0"

            Case 6 'PressHeaderMethod = "6,TargetID,Column"
                With GetObject(inputValues(2))
                    .PressHeader(inputValues(3))
                End With
                Return "0"

            Case 7 'HeaderContextMenuMethod = "7,TargetID,Column"
                With GetObject(inputValues(2))
                    .HeaderContextMenu(inputValues(3))
                End With
                Return "0"

            Case 8 'ItemContextMenuMethod = "8,TargetID,Node,Column"
                With GetObject(inputValues(2))
                    .ItemContextMenu(inputValues(3), inputValues(4))
                End With
                Return "0"

            Case 9 'DoubleClickItemMethod = "9,TargetID,Node,Column"
                With GetObject(inputValues(2))
                    .DoubleClickItem(inputValues(3), inputValues(4))
                End With
                Return "0"

            Case 10 'ClickLinkMethod = "10,TargetID,Node,Column"
                With GetObject(inputValues(2))
                    .ClickLink(inputValues(3), inputValues(4))
                End With
                Return "0"

            Case 11 'SelectItemMethod = "11,TargetID,Node,Column"
                With GetObject(inputValues(2))
                    .SelectItem(inputValues(3), inputValues(4))
                End With
                Return "0"

            Case 12 'SelectNodeMethod = "12,TargetID,Node"
                With GetObject(inputValues(2))
                    .SelectNode(inputValues(3))
                End With
                Return "0"

            Case 13 'UnselectNodeMethod = "13,TargetID,Node"
                With GetObject(inputValues(2))
                    .UnselectNode(inputValues(3))
                End With
                Return "0"

            ' Only the target ID is read here, so a three-entry array is enough for this case.
            Case 14 'UnselectAllMethod = "14,TargetID"
                With GetObject(inputValues(2))
                    .UnselectAll()
                End With
                Return "0"

            Case 15 'CollapseNodeMethod = "15,TargetID,Node"
                With GetObject(inputValues(2))
                    .CollapseNode(inputValues(3))
                End With
                Return "0"

            Case 16 'ExpandNodeMethod = "16,TargetID,Node"
                With GetObject(inputValues(2))
                    .ExpandNode(inputValues(3))
                End With
                Return "0"

            ' The width text goes through CInt, so "100" gives a width of 100 and "100.5" also
            ' gives 100 because of rounding to even.
            Case 17 'SetColumnWidthMethod = "17,TargetID,Column,100"
                With GetObject(inputValues(2))
                    .SetColumnWidth(inputValues(3), CInt(inputValues(4)))
                End With
                Return "0"

            Case 18 'SelectColumnMethod = "18,TargetID,Column"
                With GetObject(inputValues(2))
                    .SelectColumn(inputValues(3))
                End With
                Return "0"

            Case 19 'UnselectColumnMethod = "19,TargetID,Column"
                With GetObject(inputValues(2))
                    .UnselectColumn(inputValues(3))
                End With
                Return "0"

            ' Field 3 is passed on as text, unconverted, to PressKey.
            Case 20 'PressKeyMethod = "20,TargetID,Column"
                With GetObject(inputValues(2))
                    .PressKey(inputValues(3))
                End With
                Return "0"

            Case 21 'EnsureVisibleHorizontalItemMethod = "21,TargetID,Node,Column"
                With GetObject(inputValues(2))
                    .EnsureVisibleHorizontalItem(inputValues(3), inputValues(4))
                End With
                Return "0"

            ' From this case on, queries return inside the With block, so no "0" follows them. The
            ' member's result is converted to String by the function's return type, and a result
            ' of Nothing comes back as Nothing rather than as an empty string.
            Case 22 'FindNodeKeyByPathMethod = "22,TargetID,NodePath"
                With GetObject(inputValues(2))
                    Return .FindNodeKeyByPath(inputValues(3))
                End With

            Case 23 'GetNodeTextByPathMethod = "23,TargetID,NodePath"
                With GetObject(inputValues(2))
                    Return .GetNodeTextByPath(inputValues(3))
                End With

            ' A child count such as 3 reaches the caller as the text "3" through the String return
            ' type.
            Case 24 'GetNodeChildrenCountByPathMethod = "24,TargetID,NodePath"
                With GetObject(inputValues(2))
                    Return .GetNodeChildrenCountByPath(inputValues(3))
                End With

            Case 25 'GetTreeTypeMethod = "25,TargetID"
                With GetObject(inputValues(2))
                    Return .GetTreeType()
                End With

            Case 26 'GetColumnHeadersMethod = "26,TargetID"
                ' This result is not converted to text directly. It is handed to PutObject, and
                ' what PutObject returns is what the caller receives, so the collection object
                ' itself never leaves this function.
                With GetObject(inputValues(2))
                    Return PutObject(.GetColumnHeaders())
                End With

            Case 27 'GetNodeKeyByPathMethod = "27,TargetID,NodePath"
                With GetObject(inputValues(2))
                    Return .GetNodeKeyByPath(inputValues(3))
                End With

            Case 28 'GetNodesColMethod = "28,TargetID"
                With GetObject(inputValues(2))
                    Return PutObject(.GetNodesCol())
                End With

            ' Same as case 28 but limited to one node's subnodes, so field 3 must hold a node key
            ' and the array needs four entries.
            Case 29 'GetSubNodesColMethod = "29,TargetID,Node"
                With GetObject(inputValues(2))
                    Return PutObject(.GetSubNodesCol(inputValues(3)))
                End With

            Case 30 'GetNodeTextByKeyMethod = "30,TargetID,Node"
                With GetObject(inputValues(2))
                    Return .GetNodeTextByKey(inputValues(3))
                End With

            Case 31 'GetItemTextMethod = "31,TargetID,Node,Column"
                With GetObject(inputValues(2))
                    Return .GetItemText(inputValues(3), inputValues(4))
                End With

            Case 32 'GetParentMethod = "32,TargetID,Node"
                With GetObject(inputValues(2))
                    Return .GetParent(inputValues(3))
                End With

            Case 33 'GetSelectionModeMethod = "33,TargetID"
                With GetObject(inputValues(2))
                    Return .GetSelectionMode()
                End With

            Case 34 'GetColumnColMethod = "34,TargetID,Node"
                With GetObject(inputValues(2))
                    Return PutObject(.GetColumnCol(inputValues(3)))
                End With

            Case 35 'GetItemTypeMethod = "35,TargetID,Node,Item"
                With GetObject(inputValues(2))
                    Return .GetItemType(inputValues(3), inputValues(4))
                End With

            Case 36 'GetColumnNamesMethod = "36,TargetID"
                With GetObject(inputValues(2))
                    Return PutObject(.GetColumnNames())
                End With

            Case 37 'GetCheckBoxStateMethod = "37,TargetID,Node,Column"
                With GetObject(inputValues(2))
                    Return .GetCheckBoxState(inputValues(3), inputValues(4))
                End With

            Case 38 'GetNodePathByKeyMethod = "38,TargetID,Node"
                With GetObject(inputValues(2))
                    Return .GetNodePathByKey(inputValues(3))
                End With

            Case 39 'SelectedItemColumnMethod = "39,TargetID"
                With GetObject(inputValues(2))
                    Return .SelectedItemColumn()
                End With

            Case 40 'SelectedItemNodeMethod = "40,TargetID"
                With GetObject(inputValues(2))
                    Return .SelectedItemNode()
                End With

            ' Here the state is converted with CInt, so "1" gives 1. Case 5 uses CBool for its
            ' flag instead, so the two checkbox operations take differently typed values.
            Case 41 'SetCheckBoxStateMethod = "41,TargetID,Node,Column,1"
                With GetObject(inputValues(2))
                    .SetCheckBoxState(inputValues(3), inputValues(4), CInt(inputValues(5)))
                End With
                Return "0"

            Case 42 'GetColumnTitlesMethod = "42,TargetID"
                With GetObject(inputValues(2))
                    Return PutObject(.GetColumnTitles())
                End With

            Case 43 'GetIsHighLightedMethod = "43,TargetID,Node,Column"
                With GetObject(inputValues(2))
                    Return .GetIsHighLighted(inputValues(3), inputValues(4))
                End With

            Case 44 'GetSelectedNodesMethod = "44,TargetID"
                With GetObject(inputValues(2))
                    Return PutObject(.GetSelectedNodes())
                End With

            Case 45 'GetNextNodeKeyMethod = "45,TargetID,Node"
                With GetObject(inputValues(2))
                    Return .GetNextNodeKey(inputValues(3))
                End With

            Case 46 'GetPreviousNodeKeyMethod = "46,TargetID,Node"
                With GetObject(inputValues(2))
                    Return .GetPreviousNodeKey(inputValues(3))
                End With

            ' If the member returns a Boolean, the String return type gives the caller "True" or
            ' "False", not "1" or "0". The same holds for cases 48 and 49.
            Case 47 'IsFolderMethod = "47,TargetID,Node"
                With GetObject(inputValues(2))
                    Return .IsFolder(inputValues(3))
                End With

            Case 48 'IsFolderExpandedMethod = "48,TargetID,Node"
                With GetObject(inputValues(2))
                    Return .IsFolderExpanded(inputValues(3))
                End With

            Case 49 'IsFolderExpandableMethod = "49,TargetID,Node"
                With GetObject(inputValues(2))
                    Return .IsFolderExpandable(inputValues(3))
                End With

            Case 50 'GetNodeToolTipMethod = "50,TargetID,Node"
                With GetObject(inputValues(2))
                    Return .GetNodeToolTip(inputValues(3))
                End With

            Case 51 'GetItemToolTipMethod = "51,TargetID,Node,Column"
                With GetObject(inputValues(2))
                    Return .GetItemToolTip(inputValues(3), inputValues(4))
                End With

            Case 52 'GetHierarchyLevelMethod = "52,TargetID,Node"
                With GetObject(inputValues(2))
                    Return .GetHierarchyLevel(inputValues(3))
                End With

            Case 53 'GetListTreeNodeItemCountMethod = "53,TargetID,Node"
                With GetObject(inputValues(2))
                    Return .GetListTreeNodeItemCount(inputValues(3))
                End With

            ' Cases 54 to 75 pair each property as a getter on the even code and a setter on the
            ' odd code that follows it. Setters pass field 3 as unconverted text, except
            ' Changeable (CBool), HierarchyHeaderWidth (CInt) and ColumnOrder (ValueOf).
            Case 54 'NameGetProperty = "54,TargetID"
                With GetObject(inputValues(2))
                    Return .Name
                End With

            Case 55 'NameSetProperty = "55,TargetID,TargetValue"
                With GetObject(inputValues(2))
                    .Name = inputValues(3)
                End With
                Return "0"

            Case 56 'TypeGetProperty = "56,TargetID"
                With GetObject(inputValues(2))
                    Return .Type
                End With

            Case 57 'TypeSetProperty = "57,TargetID,TargetValue"
                With GetObject(inputValues(2))
                    .Type = inputValues(3)
                End With
                Return "0"

            Case 58 'SubTypeGetProperty = "58,TargetID"
                With GetObject(inputValues(2))
                    Return .SubType
                End With

            Case 59 'SubTypeSetProperty = "59,TargetID,TargetValue"
                With GetObject(inputValues(2))
                    .SubType = inputValues(3)
                End With
                Return "0"

            Case 60 'IdGetProperty = "60,TargetID"
                With GetObject(inputValues(2))
                    Return .Id
                End With

            Case 61 'IdSetProperty = "61,TargetID,TargetValue"
                With GetObject(inputValues(2))
                    .Id = inputValues(3)
                End With
                Return "0"

            Case 62 'TextGetProperty = "62,TargetID"
                With GetObject(inputValues(2))
                    Return .Text
                End With

            Case 63 'TextSetProperty = "63,TargetID,TargetValue"
                With GetObject(inputValues(2))
                    .Text = inputValues(3)
                End With
                Return "0"

            Case 64 'TooltipGetProperty = "64,TargetID"
                With GetObject(inputValues(2))
                    Return .Tooltip
                End With

            Case 65 'TooltipSetProperty = "65,TargetID,TargetValue"
                With GetObject(inputValues(2))
                    .Tooltip = inputValues(3)
                End With
                Return "0"

            Case 66 'ChangeableGetProperty = "66,TargetID"
                With GetObject(inputValues(2))
                    Return .Changeable
                End With

            Case 67 'ChangeableSetProperty = "67,TargetID,TargetValue"
                ' The same CBool rules as in case 5 apply, so "1" makes the control changeable and
                ' text such as "yes" throws.
                With GetObject(inputValues(2))
                    .Changeable = CBool(inputValues(3))
                End With
                Return "0"

            Case 68 'SelectedNodeGetProperty = "68,TargetID"
                With GetObject(inputValues(2))
                    Return .SelectedNode
                End With

            Case 69 'SelectedNodeSetProperty = "69,TargetID,TargetValue"
                ' The node key in field 3 is assigned as is; whether an unknown key is accepted
                ' depends on the member, not on this code.
                With GetObject(inputValues(2))
                    .SelectedNode = inputValues(3)
                End With
                Return "0"

            Case 70 'TopNodeGetProperty = "70,TargetID"
                With GetObject(inputValues(2))
                    Return .TopNode
                End With

            Case 71 'TopNodeSetProperty = "71,TargetID,TargetValue"
                With GetObject(inputValues(2))
                    .TopNode = inputValues(3)
                End With
                Return "0"

            Case 72 'HierarchyHeaderWidthGetProperty = "72,TargetID"
                With GetObject(inputValues(2))
                    Return .HierarchyHeaderWidth
                End With

            Case 73 'HierarchyHeaderWidthSetProperty = "73,TargetID,TargetValue"
                With GetObject(inputValues(2))
                    ' CInt is applied before the assignment, so non-numeric width text throws here
                    ' and the property keeps its value.
                    .HierarchyHeaderWidth = CInt(inputValues(3))
                End With
                Return "0"

            Case 74 'ColumnOrderGetProperty = "74,TargetID"
                With GetObject(inputValues(2))
                    ' The read side returns PutObject's result, and case 75 converts its input
                    ' with ValueOf. A value read here is therefore not in the same form as the raw
                    ' column list.
                    Return PutObject(.ColumnOrder)
                End With

            Case 75 'ColumnOrderSetProperty = "75,TargetID,TargetValue"
                With GetObject(inputValues(2))
                    ' ValueOf turns field 3 into whatever is assigned to ColumnOrder; the text is
                    ' never assigned directly.
                    .ColumnOrder = ValueOf(inputValues(3))
                End With
                Return "0"

#End Region

            ' Any code outside 1 to 75, including 0 and negative numbers, does nothing and returns
            ' the same "0" as a successful action. No object is looked up, so field 2 is not
            ' needed for such codes.
            Case Else
                Return "0"

        End Select

    End Function

End Module
