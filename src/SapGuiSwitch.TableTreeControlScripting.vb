Partial Module SapGuiSwitch

    ' GuiTableTreeControl
    Function callITableTreeControlScripting(ByVal inputValues() As String) As String

        ' Dispatches one text command to a tree-table control. The layout is fixed: inputValues(1)
        ' holds the operation code, inputValues(2) the key that GetObject resolves to the control,
        ' and inputValues(3) onward the call's arguments in the order listed beside each case.
        ' inputValues(0) is not read here. A command with too few entries for its case throws
        ' IndexOutOfRangeException before the control is reached. A non-numeric code throws
        ' InvalidCastException at CType instead of falling to Case Else.
        Select Case CType(inputValues(1), Integer)

            ' The object returned by GetObject is used untyped, so each member below is bound late
            ' by name. A misspelled member or a wrong argument count fails only when that code is
            ' run.
            Case 1 ' property Control As GuiContainerShellRef
                GetObject(inputValues(2)).Control(ValueOf(inputValues(3)))

            Case 2 ' sub Notify (ByVal anEventID As Long, ByVal aCnt As Long)
                ' Numeric arguments arrive as text and go through CType to Integer. "5" becomes 5,
                ' a fraction is rounded, and text that is not a number or lies outside the 32-bit
                ' range throws.
                GetObject(inputValues(2)).Notify(CType(inputValues(3), Integer), CType(inputValues(4), Integer))

            Case 3 ' sub NotifyControlEvent (ByVal anEventID As Long, ByVal IsShellEvent As Boolean, ByVal anEventPtr As Variant)
                ' The Boolean argument goes through CType as well. "True" and "False" are
                ' accepted, and so are numeric strings such as "0" (False) and "1" (True). Other
                ' text throws.
                GetObject(inputValues(2)).NotifyControlEvent(CType(inputValues(3), Integer), CType(inputValues(4), Boolean), ValueOf(inputValues(5)))

            Case 4 ' sub NotifyContainerSink (ByVal anObject As Object)
                GetObject(inputValues(2)).NotifyContainerSink(ValueOf(inputValues(3)))

            Case 5 ' function DumpState (g_sState As String) As Long
                ' This result is not sent back as text. PutObject stores it and the returned
                ' handle is what the caller receives, the same route as the Variant-returning
                ' functions below.
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))

            Case 6 ' function HitTest (aGuix As Long, aGuiy As Long) As String
                ' CStr turns a Boolean into "True" or "False" and a number into its decimal text.
                ' A caller comparing results should expect those spellings.
                Return CStr(GetObject(inputValues(2)).HitTest(CType(inputValues(3), Integer), CType(inputValues(4), Integer)))

            Case 7 ' sub GetRect (aRect As GuiRect)
                Return PutObject(GetObject(inputValues(2)).GetRect(inputValues(3)))

            Case 8 ' function IsReadOnlyCall (eReason As SwtReadonlyReason) As Boolean
                Return CStr(GetObject(inputValues(2)).IsReadOnlyCall(CType(inputValues(3), Integer)))

            Case 9 ' readonly property Name As String
                Return CStr(GetObject(inputValues(2)).Name)

            Case 10 ' readonly property Type As String
                Return CStr(GetObject(inputValues(2)).Type)

            Case 11 ' readonly property SubType As String
                Return CStr(GetObject(inputValues(2)).SubType)

            Case 12 ' readonly property Id As String
                Return CStr(GetObject(inputValues(2)).Id)

            Case 13 ' readonly property Text As String
                Return CStr(GetObject(inputValues(2)).Text)

            Case 14 ' property Text As String
                GetObject(inputValues(2)).Text = inputValues(3)

            Case 15 ' readonly property Tooltip As String
                Return CStr(GetObject(inputValues(2)).Tooltip)

            Case 16 ' readonly property Changeable As Boolean
                Return CStr(GetObject(inputValues(2)).Changeable)

            Case 17 ' sub DoubleClickNode (ByVal aNodeKey As String)
                GetObject(inputValues(2)).DoubleClickNode(inputValues(3))

            Case 18 ' sub DefaultContextMenu ()
                GetObject(inputValues(2)).DefaultContextMenu()

            Case 19 ' sub NodeContextMenu (ByVal aNodeKey As String)
                GetObject(inputValues(2)).NodeContextMenu(inputValues(3))

            Case 20 ' sub PressButton (ByVal aButtonId As String, ByVal aNodeKey As String)
                GetObject(inputValues(2)).PressButton(inputValues(3), inputValues(4))

            Case 21 ' sub ChangeCheckbox (ByVal aNodeKey As String, ByVal aFieldname As String, ByVal NewValue As Boolean)
                GetObject(inputValues(2)).ChangeCheckbox(inputValues(3), inputValues(4), CType(inputValues(5), Boolean))

            Case 22 ' sub PressHeader (ByVal aColumnName As String)
                GetObject(inputValues(2)).PressHeader(inputValues(3))

            Case 23 ' sub HeaderContextMenu (ByVal aColumnName As String)
                GetObject(inputValues(2)).HeaderContextMenu(inputValues(3))

            Case 24 ' sub ItemContextMenu (ByVal aNodeKey As String, ByVal aColumnName As String)
                GetObject(inputValues(2)).ItemContextMenu(inputValues(3), inputValues(4))

            Case 25 ' sub DoubleClickItem (ByVal aNodeKey As String, ByVal aColumnName As String)
                GetObject(inputValues(2)).DoubleClickItem(inputValues(3), inputValues(4))

            Case 26 ' sub ClickLink (ByVal aNodeKey As String, ByVal aColumnName As String)
                GetObject(inputValues(2)).ClickLink(inputValues(3), inputValues(4))

            ' Codes 27 and 28 use the same member name. Passing a node key (27) sets the selection
            ' and answers "0". Calling it without arguments (28) reads the selected node key back
            ' as text. Codes 29 and 30 do the same for TopNode.
            Case 27 ' sub SelectedNode (ByVal aNodeKey As String)
                GetObject(inputValues(2)).SelectedNode = inputValues(3)

            Case 28 ' readonly property SelectedNode As String
                Return CStr(GetObject(inputValues(2)).SelectedNode)

            Case 29 ' sub TopNode (ByVal aNodeKey As String)
                GetObject(inputValues(2)).TopNode = inputValues(3)

            Case 30 ' readonly property TopNode As String
                Return CStr(GetObject(inputValues(2)).TopNode)

            Case 31 ' property HierarchyHeaderWidth As Long
                GetObject(inputValues(2)).HierarchyHeaderWidth = CType(inputValues(3), Integer)

            Case 32 ' property ColumnOrder (ByVal ColumnOrderList As Variant)
                GetObject(inputValues(2)).ColumnOrder = ValueOf(inputValues(3))

            Case 33 ' sub SelectItem (ByVal aColumnName As String, ByVal aNodeKey As String)
                GetObject(inputValues(2)).SelectItem(inputValues(3), inputValues(4))

            Case 34 ' sub SelectNode (ByVal aNodeKey As String)
                GetObject(inputValues(2)).SelectNode(inputValues(3))

            Case 35 ' sub UnselectNode (ByVal aNodeKey As String)
                GetObject(inputValues(2)).UnselectNode(inputValues(3))

            Case 36 ' sub UnselectAll ()
                GetObject(inputValues(2)).UnselectAll()

            Case 37 ' sub CollapseNode (ByVal aNodeKey As String)
                GetObject(inputValues(2)).CollapseNode(inputValues(3))

            Case 38 ' sub ExpandNode (ByVal aNodeKey As String)
                GetObject(inputValues(2)).ExpandNode(inputValues(3))

            Case 39 ' sub SetColumnWidth (ByVal aColumnName As String, ByVal aWidth As Long)
                GetObject(inputValues(2)).SetColumnWidth(inputValues(3), CType(inputValues(4), Integer))

            Case 40 ' sub SelectColumn (ByVal aColumnName As String)
                GetObject(inputValues(2)).SelectColumn(inputValues(3))

            Case 41 ' sub UnselectColumn (ByVal aColumnName As String)
                GetObject(inputValues(2)).UnselectColumn(inputValues(3))

            Case 42 ' sub PressKey (ByVal aButtonId As String)
                GetObject(inputValues(2)).PressKey(inputValues(3))

            Case 43 ' sub EnsureVisibleHorizontalItem (ByVal aColumnName As String, ByVal aNodeKey As String)
                GetObject(inputValues(2)).EnsureVisibleHorizontalItem(inputValues(3), inputValues(4))

            Case 44 ' function FindNodeKeyByPath (ByVal aNodePath As String) As String
                ' These functions already return text, so the result is returned without CStr. Any
                ' conversion happens implicitly on the late-bound value.
                Return GetObject(inputValues(2)).FindNodeKeyByPath(inputValues(3))

            Case 45 ' function GetNodeTextByPath (ByVal aNodePath As String) As String
                Return GetObject(inputValues(2)).GetNodeTextByPath(inputValues(3))

            Case 46 ' function GetNodeChildrenCountByPath (ByVal aNodePath As String) As String
                Return GetObject(inputValues(2)).GetNodeChildrenCountByPath(inputValues(3))

            Case 47 ' function GetTreeType () As String
                Return CStr(GetObject(inputValues(2)).GetTreeType())

            Case 48 ' function GetColumnHeaders () As Variant
                ' Column headers, node lists and similar Variant results cannot be flattened into
                ' one string. They are stored through PutObject, and the caller receives a handle
                ' to refer to them in later commands.
                Return PutObject(GetObject(inputValues(2)).GetColumnHeaders())

            Case 49 ' function GetNodeKeyByPath (ByVal aNodePath As String) As String
                Return GetObject(inputValues(2)).GetNodeKeyByPath(inputValues(3))

            Case 50 ' function GetNodesCol () As Variant
                Return PutObject(GetObject(inputValues(2)).GetNodesCol())

            Case 51 ' function GetSubNodesCol (ByVal aNodeKey As String) As Variant
                Return PutObject(GetObject(inputValues(2)).GetSubNodesCol(inputValues(3)))

            Case 52 ' function GetNodeTextByKey (ByVal aNodeKey As String) As String
                Return GetObject(inputValues(2)).GetNodeTextByKey(inputValues(3))

            Case 53 ' function GetItemText (ByVal aNodeKey As String, ByVal aColumnName As String) As String
                Return GetObject(inputValues(2)).GetItemText(inputValues(3), inputValues(4))

            Case 54 ' function GetParent (ByVal aNodeKey As String) As String
                Return GetObject(inputValues(2)).GetParent(inputValues(3))

            Case 55 ' function GetSelectionMode () As String
                Return CStr(GetObject(inputValues(2)).GetSelectionMode())

            Case 56 ' function GetColumnCol (ByVal aNodeKey As String) As Variant
                Return PutObject(GetObject(inputValues(2)).GetColumnCol(inputValues(3)))

            Case 57 ' function GetItemType (ByVal aNodeKey As String, ByVal aColumnName As String) As String
                Return GetObject(inputValues(2)).GetItemType(inputValues(3), inputValues(4))

            Case 58 ' function GetColumnNames (ByVal aNodeKey As String) As Variant
                Return PutObject(GetObject(inputValues(2)).GetColumnNames(inputValues(3)))

            Case 59 ' function GetCheckBoxState (ByVal aNodeKey As String, ByVal aColunmName As String) As String
                Return GetObject(inputValues(2)).GetCheckBoxState(inputValues(3), inputValues(4))

            Case 60 ' function GetNodePathByKey (ByVal aNodeKey As String) As String
                Return GetObject(inputValues(2)).GetNodePathByKey(inputValues(3))

            Case 61 ' readonly property SelectedItemColumn As String
                Return CStr(GetObject(inputValues(2)).SelectedItemColumn)

            Case 62 ' readonly property SelectedItemNode As String
                Return CStr(GetObject(inputValues(2)).SelectedItemNode)

            ' Unlike most node and column arguments, which are passed as raw text, both arguments
            ' here go through ValueOf first.
            Case 63 ' sub TestSelected (ByVal aNodeKey As String, ByVal aColumnName As String)
                GetObject(inputValues(2)).TestSelected(ValueOf(inputValues(3)), ValueOf(inputValues(4)))

            ' The checkbox state is passed as a number, whereas ChangeCheckbox (code 21) takes a
            ' Boolean. Code 21 needs "True" or "False"; this case needs numeric text.
            Case 64 ' sub SetCheckBoxState (ByVal aNodeKey As String, ByVal aColumnName As String, ByVal aCheckBoxState As Long)
                GetObject(inputValues(2)).SetCheckBoxState(inputValues(3), inputValues(4), CType(inputValues(5), Integer))

            Case 65 ' function GetColumnTitles () As Variant
                Return PutObject(GetObject(inputValues(2)).GetColumnTitles())

            Case 66 ' function GetIsHighLighted (ByVal aNodeKey As String, ByVal aColunmName As String) As String
                Return GetObject(inputValues(2)).GetIsHighLighted(inputValues(3), inputValues(4))

            Case 67 ' function GetSelectedNodes () As Variant
                Return PutObject(GetObject(inputValues(2)).GetSelectedNodes())

            Case 68 ' function GetNextNodeKey (ByVal aNodeKey As String) As String
                Return GetObject(inputValues(2)).GetNextNodeKey(inputValues(3))

            Case 69 ' function GetPreviousNodeKey (ByVal aNodeKey As String) As String
                Return GetObject(inputValues(2)).GetPreviousNodeKey(inputValues(3))

            Case 70 ' function IsFolder (ByVal aNodeKey As String) As String
                Return GetObject(inputValues(2)).IsFolder(inputValues(3))

            Case 71 ' function IsFolderExpanded (ByVal aNodeKey As String) As String
                Return GetObject(inputValues(2)).IsFolderExpanded(inputValues(3))

            Case 72 ' function IsFolderExpandable (ByVal aNodeKey As String) As String
                Return GetObject(inputValues(2)).IsFolderExpandable(inputValues(3))

            Case 73 ' function GetNodeToolTip (ByVal aNodeKey As String) As String
                Return GetObject(inputValues(2)).GetNodeToolTip(inputValues(3))

            Case 74 ' function GetItemToolTip (ByVal aNodeKey As String, ByVal aColumnName As String) As String
                Return GetObject(inputValues(2)).GetItemToolTip(inputValues(3), inputValues(4))

            Case 75 ' function GetHierarchyLevel (ByVal aNodeKey As String) As String
                Return GetObject(inputValues(2)).GetHierarchyLevel(inputValues(3))

            Case 76 ' function GetListTreeNodeItemCount (ByVal aNodeKey As String) As String
                Return GetObject(inputValues(2)).GetListTreeNodeItemCount(inputValues(3))

            Case 77 ' function GetNodeChildrenCount (ByVal aNodeKey As String) As String
                Return GetObject(inputValues(2)).GetNodeChildrenCount(inputValues(3))

            Case 78 ' function GetNodeIndex (ByVal aNodeKey As String) As String
                Return GetObject(inputValues(2)).GetNodeIndex(inputValues(3))

            ' Unknown operation codes are not an error. They answer "0", like a completed action.
            Case Else
                Return "0"
        End Select

        ' Every case that performs an action without a Return ends up here. So a successful setter
        ' or action answers "0", the same text Case Else gives for an unknown code. A caller
        ' cannot tell the two apart from the result alone.
        Return "0"

    End Function
End Module
