Imports SapGuiScripting

' Each job goes through Dispatch or callSwitch with string arrays, as RunThread calls them, on an
' engine that Dispatch code 0 made from the stand-in in stubs/SapGuiScripting.
Public Class EngineTests

    ''' <summary>
    ''' Puts the tag's number in front as the first field, so the fields given become the operation
    ''' code, a reference and the arguments. For example, Run(I_SAP_SESSION_TARGET, "22", ses) sends
    ''' the tag's number, "22" and ses to callSwitch.
    ''' </summary>
    Private Shared Function Run(ByVal tag As GuiTagsEnum, ByVal ParamArray fields() As String) As String
        Return callSwitch(New String() {CStr(CInt(tag))}.Concat(fields).ToArray())
    End Function

    Private Shared Function Calls(ByVal ref As String) As List(Of String)
        Return DirectCast(GetObject(ref), GuiElement).ReceivedCalls
    End Function

    ' A new engine with one connection; answers the reference of its session.
    Private Shared Function NewSession() As String
        Dim app As String = Dispatch({"0", "0"})
        Run(GuiTagsEnum._Dsapfewse, "5", app, "PROD")
        ' An id starting with "/app" is resolved from the root element, whichever element receives
        ' FindById.
        Return Run(GuiTagsEnum._Dsapfewse, "2", app, "/app/con[0]/ses[0]")
    End Function

    <Fact>
    Public Sub EngineLifecycle()
        Dim app As String = Dispatch({"0", "0"})
        Assert.IsType(Of ScriptingCtrl)(GetObject(app))
        Assert.Equal("0", Dispatch({"0", "1", app}))
        Assert.Null(GetObject(app))
    End Sub

    <Fact>
    Public Sub ApplicationAndConnections()
        Dim app As String = Dispatch({"0", "0"})
        Dim con As String = Run(GuiTagsEnum._Dsapfewse, "5", app, "PROD")
        Dim ses As String = Run(GuiTagsEnum._Dsapfewse, "2", app, "/app/con[0]/ses[0]")
        Assert.Equal("/app/con[0]/ses[0]", Run(GuiTagsEnum.I_SAP_SESSION_TARGET, "22", ses))
        ' Parent answers the element that made the session. Storing the same object again gives
        ' the same reference, so the strings match.
        Assert.Equal(con, Run(GuiTagsEnum.I_SAP_SESSION_TARGET, "24", ses))
        ' Both collections hold the application's items, which are the one connection, so each
        ' count is "1".
        Assert.Equal("1", Run(GuiTagsEnum.I_SAP_COLLECTION_TARGET, "5", Run(GuiTagsEnum._Dsapfewse, "28", app)))
        Assert.Equal("1", Run(GuiTagsEnum.I_SAP_COLLECTION_TARGET, "7", Run(GuiTagsEnum._Dsapfewse, "29", app)))
        Assert.Equal("PROD", Run(GuiTagsEnum.I_SAP_CONNECTION_TARGET, "19", con))
        ' The connection's session collection has one item, the ses[0] created when the connection
        ' opened.
        Assert.Equal("1", Run(GuiTagsEnum.I_SAP_COLLECTION_TARGET, "5", Run(GuiTagsEnum.I_SAP_CONNECTION_TARGET, "16", con)))
        Assert.Equal("0", Run(GuiTagsEnum._Dsapfewse, "31", app, "760"))
        Assert.Equal("760", Run(GuiTagsEnum._Dsapfewse, "30", app))
        Assert.Equal(ses, Run(GuiTagsEnum._Dsapfewse, "47", app))
    End Sub

    <Fact>
    Public Sub Session()
        Dim ses As String = NewSession()
        Assert.Equal("0", Run(GuiTagsEnum.I_SAP_SESSION_TARGET, "5", ses, "SU01"))
        Assert.Equal("0", Run(GuiTagsEnum.I_SAP_SESSION_TARGET, "3", ses, "/nSE38"))
        ' The FindById calls in NewSession went to the application, so the session's record holds
        ' only these two calls, in order.
        Assert.Equal({"StartTransaction(SU01)", "SendCommand(/nSE38)"}, Calls(ses))
        Dim info As String = Run(GuiTagsEnum.I_SAP_SESSION_TARGET, "27", ses)
        Assert.Equal("0", Run(GuiTagsEnum.I_SAP_SESSION_INFO_TARGET, "14", info, "SU01"))
        Assert.Equal("SU01", Run(GuiTagsEnum.I_SAP_SESSION_INFO_TARGET, "13", info))
        ' This tag takes no action and answers "0" without calling the session.
        Assert.Equal("0", Run(GuiTagsEnum.I_GuiSessionHost, "1", ses))
    End Sub
    <Fact>
    Public Sub WindowsAndBars()
        Dim ses As String = NewSession()
        Dim wnd As String = Run(GuiTagsEnum.I_SAP_SESSION_TARGET, "26", ses)
        Assert.Equal("0", Run(GuiTagsEnum.I_SAP_MAINWINDOW_TARGET, "11", wnd, "8"))
        Assert.Contains("SendVKey(8)", Calls(wnd))
        Dim sbar As String = Run(GuiTagsEnum.I_SAP_MAINWINDOW_TARGET, "5", wnd, "sbar")
        Run(GuiTagsEnum.I_SAP_STATUSBAR_TARGET, "19", sbar, "Data was saved")
        Assert.Equal("Data was saved", Run(GuiTagsEnum.I_SAP_STATUSBAR_TARGET, "18", sbar))
        ' Window operation 7 is the one-argument FindById. The relative id builds mbar and then
        ' menu[0] under the window, one segment at a time.
        Dim menu As String = Run(GuiTagsEnum.I_SAP_WINDOW_TARGET, "7", wnd, "mbar/menu[0]")
        Assert.Equal("0", Run(GuiTagsEnum.I_GuiMenuTarget, "10", menu))
        Assert.Contains("Select()", Calls(menu))
        Dim title As String = Run(GuiTagsEnum.I_SAP_TITLEBAR_TARGET, CStr(iSapTitleBarTargetFunctions.FindById_Title_2), wnd, "titl")
        Run(GuiTagsEnum.I_SAP_TITLEBAR_TARGET, CStr(iSapTitleBarTargetProperties.Text_Title_2), title, "User Maintenance")
        Assert.Equal("User Maintenance", Run(GuiTagsEnum.I_SAP_TITLEBAR_TARGET, CStr(iSapTitleBarTargetProperties.Text_Title), title))
        ' The titlebar was built as a child of wnd[0], so its Id is the window's path plus "/titl"
        ' and its Parent is the stored window.
        Assert.Equal("/app/con[0]/ses[0]/wnd[0]/titl", Run(GuiTagsEnum.I_SAP_TITLEBAR_TARGET, CStr(iSapTitleBarTargetProperties.Id_Title), title))
        Assert.Equal(wnd, Run(GuiTagsEnum.I_SAP_TITLEBAR_TARGET, CStr(iSapTitleBarTargetProperties.Parent_Title), title))
    End Sub

    <Fact>
    Public Sub FieldsReadBackWhatWasWritten()
        Dim ses As String = NewSession()
        ' Each field kind: its tag, then the Text getter and setter codes.
        For Each field As Object() In {
                New Object() {GuiTagsEnum.I_SAP_TEXTFIELD_TARGET, "16", "17"},
                New Object() {GuiTagsEnum.I_SAP_CTEXTFIELD, "16", "17"},
                New Object() {GuiTagsEnum.I_SAP_PASSWORD_FIELD, "16", "17"},
                New Object() {GuiTagsEnum.I_SAP_OKCODE_FIELD_TARGET, "16", "17"},
                New Object() {GuiTagsEnum.I_SAP_LABEL_TARGET, "16", "17"},
                New Object() {GuiTagsEnum.I_SAP_BOX_TARGET, "16", "17"},
                New Object() {GuiTagsEnum.I_SAP_TEXTEDIT_TARGET, "20", "21"},
                New Object() {GuiTagsEnum.I_SAP_BUTTON_TARGET, "17", "18"},
                New Object() {GuiTagsEnum.I_IMAGE_CTRL_SCRIPTING, "13", "14"},
                New Object() {GuiTagsEnum.I_SAP_BARC_CTRL_SCRIPTING, "13", "14"},
                New Object() {GuiTagsEnum.I_SAP_DOCUMENTCONTAINER_CONTROL_SCRIPTING, "13", "14"},
                New Object() {GuiTagsEnum.I_SAP_GRADP_CTRL_SCRIPTING, "13", "14"},
                New Object() {GuiTagsEnum.I_SAP_GRIDVIEW_TARGET, "61", "62"},
                New Object() {GuiTagsEnum.I_SAP_SHELL, "25", "26"},
                New Object() {GuiTagsEnum.I_TABLETREE_CONTROL_SCRIPTING, "13", "14"}}
            ' Each field kind gets its own element, so the text written for one kind cannot be
            ' read back by another.
            Dim ref As String = Run(GuiTagsEnum.I_SAP_SESSION_TARGET, "2", ses, "wnd[0]/usr/fld" & CStr(field(0)))
            Assert.Equal("0", Run(field(0), field(2), ref, "text of " & CStr(field(0))))
            Assert.Equal("text of " & CStr(field(0)), Run(field(0), field(1), ref))
        Next
    End Sub

    <Fact>
    Public Sub Choices()
        Dim ses As String = NewSession()
        Dim usr As String = Run(GuiTagsEnum.I_SAP_SESSION_TARGET, "2", ses, "wnd[0]/usr")
        Dim find As Func(Of String, String) = Function(id) Run(GuiTagsEnum.I_SAP_CONTAINER_TARGET, "2", usr, id)
        Dim button As String = find("btnSAVE")
        Assert.Equal("0", Run(GuiTagsEnum.I_SAP_BUTTON_TARGET, "4", button))
        Assert.Contains("Press()", Calls(button))
        Dim check As String = find("chkFLAG")
        ' Reading back "True" rather than "true" shows the setter stored a Boolean and not the
        ' text it was given; "1" at the radio button converts the same way.
        Run(GuiTagsEnum.I_SAP_CHECKBOX_TARGET, "43", check, "true")
        Assert.Equal("True", Run(GuiTagsEnum.I_SAP_CHECKBOX_TARGET, "42", check))
        Dim radio As String = find("radOPT1")
        Run(GuiTagsEnum.I_SAP_RADIOBUTTON_TARGET, "44", radio, "1")
        Assert.Equal("True", Run(GuiTagsEnum.I_SAP_RADIOBUTTON_TARGET, "43", radio))
        Dim combo As String = find("cmbLANG")
        Run(GuiTagsEnum.I_SAP_COMBOBOX_TARGET, "48", combo, "EN")
        Assert.Equal("EN", Run(GuiTagsEnum.I_SAP_COMBOBOX_TARGET, "47", combo))
        ' The entry is looked up relative to the combo box, so it becomes the combo box's child.
        Dim entry As String = Run(GuiTagsEnum.I_SAP_CONTAINER_TARGET, "2", combo, "entry[1]")
        Run(GuiTagsEnum.I_SAP_COMBOBOXENTRY_TARGET, "4", entry, "German")
        Assert.Equal("German", Run(GuiTagsEnum.I_SAP_COMBOBOXENTRY_TARGET, "3", entry))
        Dim strip As String = find("tabsTABSTRIP")
        Dim tab As String = Run(GuiTagsEnum.I_SAP_TABBED_PANE, "6", strip, "tabpTAB2")
        Assert.Equal("0", Run(GuiTagsEnum.I_SAP_TAB_TARGET, "10", tab))
        Assert.Contains("Select()", Calls(tab))
        ' The tab was created under the strip, so its Parent is the stored strip element.
        Assert.Equal(strip, Run(GuiTagsEnum.I_SAP_TAB_TARGET, "22", tab))
    End Sub

    <Fact>
    Public Sub TablesScrollbarsAndCollections()
        Dim ses As String = NewSession()
        Dim table As String = Run(GuiTagsEnum.I_SAP_SESSION_TARGET, "2", ses, "wnd[0]/usr/tblTABLE")
        Dim row As String = Run(GuiTagsEnum.I_SAP_TABLECONTROL_TARGET, "12", table, "3")
        Assert.Equal("0", Run(GuiTagsEnum.I_SAP_TABROW_TARGET, "14", row, "true"))
        Assert.Equal("True", Run(GuiTagsEnum.I_SAP_TABROW_TARGET, "13", row))
        Dim column As String = Run(GuiTagsEnum.I_SAP_TABLECONTROL_TARGET, "5", table, "txtCOL[1,3]")
        Run(GuiTagsEnum.I_SAP_TABLECOLUMN_TARGET, "14", column, "Material")
        Assert.Equal("Material", Run(GuiTagsEnum.I_SAP_TABLECOLUMN_TARGET, "13", column))
        ' The scroll bar is a part element, created the first time the table is asked for it and
        ' reused after that.
        Dim scroll As String = Run(GuiTagsEnum.I_SAP_SCROLLCONTAINER_TARGET, "48", table)
        Run(GuiTagsEnum.I_SAP_SCROLLBAR_TARGET, "2", scroll, "40")
        Assert.Equal("40", Run(GuiTagsEnum.I_SAP_SCROLLBAR_TARGET, "1", scroll))
        Dim usr As String = Run(GuiTagsEnum.I_SAP_SESSION_TARGET, "2", ses, "wnd[0]/usr")
        Dim first As String = Run(GuiTagsEnum.I_SAP_SIMPLECONTAINER_TARGET, "5", usr, "txtFIRST")
        Dim children As String = Run(GuiTagsEnum.I_SAP_SIMPLECONTAINER_TARGET, "47", usr)
        ' usr holds tblTABLE, created while finding the table, and txtFIRST, in creation order.
        ' That gives a count of "2", item 0 as the table and item 1 as txtFIRST.
        Assert.Equal("2", Run(GuiTagsEnum.I_SAP_GENERICCOLLECTION, "6", children))
        Assert.Equal(table, Run(GuiTagsEnum.I_SAP_COLLECTION_TARGET, "1", children, "0"))
        Assert.Equal(first, Run(GuiTagsEnum.I_SAP_GENERICCOLLECTION, "2", children, "1"))
    End Sub
    <Fact>
    Public Sub ShellControls()
        Dim ses As String = NewSession()
        Dim find As Func(Of String, String) = Function(id) Run(GuiTagsEnum.I_SAP_SESSION_TARGET, "2", ses, "wnd[0]/usr/cntlCONTAINER/shellcont/shell/" & id)
        Dim grid As String = find("grid")
        ' Two different tags both reach ModifyCell with row, column and value, and the record
        ' keeps them in call order.
        Assert.Equal("0", Run(GuiTagsEnum.I_SAP_GRIDVIEW_TARGET, "19", grid, "2", "MATNR", "4711"))
        Assert.Equal("0", Run(GuiTagsEnum.I_GRIDVIEWCTRL_SCRIPTING, "54", grid, "3", "MENGE", "5"))
        Assert.Equal({"ModifyCell(2, MATNR, 4711)", "ModifyCell(3, MENGE, 5)"}, Calls(grid))
        Dim tree As String = find("tree")
        ' Node keys keep their leading spaces from request to call.
        Assert.Equal("0", Run(GuiTagsEnum.I_SAP_TREE_TARGET, "12", tree, "          7"))
        Assert.Equal("0", Run(GuiTagsEnum.I_SAP_TREE_TARGET, "69", tree, "          9"))
        Assert.Equal("          9", Run(GuiTagsEnum.I_SAP_TREE_TARGET, "68", tree))
        Assert.Equal("0", Run(GuiTagsEnum.I_TABLETREE_CONTROL_SCRIPTING, "34", tree, "          8"))
        Run(GuiTagsEnum.I_TABLETREE_CONTROL_SCRIPTING, "58", tree, "          8")
        Assert.Equal({"SelectNode(          7)", "SelectedNode =           9", "SelectedNode()", "SelectNode(          8)", "GetColumnNames(          8)"}, Calls(tree))
        Dim toolbar As String = find("toolbar")
        Assert.Equal("0", Run(GuiTagsEnum.I_SAP_TOOLBAR_CTRL_SCRIPTING, "17", toolbar, "&MB_FILTER"))
        Assert.Equal("0", Run(GuiTagsEnum.I_SAP_TOOLBARCONTROL_TARGET, "1", toolbar, "&REFRESH"))
        Assert.Equal({"PressButton(&MB_FILTER)", "PressButton(&REFRESH)"}, Calls(toolbar))
    End Sub

    <Fact>
    Public Sub EventListeners()
        Dim app As String = Dispatch({"0", "0"})
        Dim listener As String = PutObject("listener")
        Assert.Equal("0", Run(GuiTagsEnum.APPLICATION, CStr(GuiApplicationEnum.ADD_dsapfewseeventslistener_exec), app, listener))
        Assert.Equal("0", Run(GuiTagsEnum.APPLICATION, CStr(GuiApplicationEnum.REMOVE_dsapfewseeventslistener_exec), app, listener))
        Assert.Equal({"add_DsapfewseEventsListener(listener)", "remove_DsapfewseEventsListener(listener)"}, Calls(app))
        Dim control As String = Run(GuiTagsEnum._Dsapfewse, "2", app, "wnd[0]/shell")
        Assert.Equal("0", Run(GuiTagsEnum.APP_CTRL_GRIDVIEW, CStr(GuiCtrlGridViewEnum.ADD_icontrolscriptingeventslistener_exec), control, listener))
        ' The add went through the grid view tag and the remove through the toolbar tag, and both
        ' reached the same control.
        Assert.Equal("0", Run(GuiTagsEnum.APP_CTRL_TOOLBAR, "2", control, listener))
        Assert.Equal({"add_IControlScriptingEventsListener(listener)", "remove_IControlScriptingEventsListener(listener)"}, Calls(control))
    End Sub

    <Fact>
    Public Sub Utils()
        Dim app As String = Dispatch({"0", "0"})
        Dim utils As String = Run(GuiTagsEnum._Dsapfewse, "40", app)
        Assert.Equal("", Run(GuiTagsEnum.I_SAP_UTILS, "1", utils, "Done", "Title", "0", "0"))
        Assert.Contains("ShowMessageBox(Done, Title, 0, 0)", Calls(utils))
        Assert.Equal("0", Run(GuiTagsEnum.I_SAP_UTILS, "13", utils, "3"))
        Assert.Equal("3", Run(GuiTagsEnum.I_SAP_UTILS, "12", utils))
    End Sub

    <Fact>
    Public Sub TagsWithoutActionAnswerZero()
        For Each tag As GuiTagsEnum In {GuiTagsEnum.APP_BOX_ENGINE, GuiTagsEnum.APP_COMPONENT, GuiTagsEnum.APP_EVENTTYPE,
                GuiTagsEnum.I_GuiSessionHost, GuiTagsEnum.I_SAP_GENERICENUM_TARGET, GuiTagsEnum.I_SAP_SESSION_EVENTS_HITEVENT,
                GuiTagsEnum.E_SapGenericEnum_TARGET, GuiTagsEnum._DsapfewseEvents_ErrorEvent, GuiTagsEnum._IWebviewer3DScriptingEventsAdapter}
            ' These tags answer "0" for any numeric operation. A non-numeric one throws
            ' InvalidCastException, because callSwitch, unlike Dispatch, does not turn the error
            ' into an EXCEPTION reply.
            Assert.Equal("0", Run(tag, "2", "1"))
            Assert.Throws(Of InvalidCastException)(Function() Run(tag, "x"))
        Next
        ' A tag number that has no handler also answers "0".
        Assert.Equal("0", Run(CType(999, GuiTagsEnum), "1"))
    End Sub
    <Fact>
    Public Sub HideShowAndRaiseTheWindow()
        Dim ses As String = NewSession()
        For Each code As String In {"10", "11", "12"}
            ' Codes 10, 11 and 12 each ask the session for its ActiveWindow once, which gives
            ' three recorded calls; an unknown reference gives an EXCEPTION reply.
            Assert.Equal("0", Dispatch({"0", code, ses}))
            Assert.StartsWith("EXCEPTION", Dispatch({"0", code, "99999"}))
        Next
        Assert.Equal(3, Calls(ses).Where(Function(c) c = "ActiveWindow()").Count())
    End Sub
End Class
