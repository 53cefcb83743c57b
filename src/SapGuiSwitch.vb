' Routes one request, carried as a string array, to the handler for a numbered object kind and
' returns that handler's reply as a string. callSwitch reads element 0 as the kind tag and picks
' one call... function. Each handler shown here then reads element 1 as a selector, and the
' listener handlers take a target object from element 2 and a listener from element 3 through
' GetObject. Tag NULL_TAG goes to Dispatch, and InvokeMethod makes a late-bound call of a member
' by its name. Every shown handler returns "0" for a selector it has no Case for, and also returns
' "0" after adding or removing a listener.
Partial Friend Module SapGuiSwitch

    ''' <summary>
    ''' Picks a handler by the numeric tag in element 0 and passes it the whole array unchanged, so
    ''' every handler sees the same layout: element 1 is its selector and element 2 onward are its
    ''' operands. The reply is whatever string the chosen handler returns. An empty array throws
    ''' IndexOutOfRangeException before any tag is read. Each handler reads elements 1 and up
    ''' itself, so the array length a request needs is checked only where those elements are read.
    ''' </summary>
    Public Function callSwitch(ByVal inputValues() As String) As String
        Dim objectTag As Integer
        ' CInt converts the text as a number and rounds any fraction to the nearest even integer,
        ' so "7" and "7.0" both give tag 7 and "6.5" gives 6. Text that is not numeric throws
        ' InvalidCastException, which is not caught here and reaches callSwitch's caller.
        objectTag = CInt(inputValues(0))
        ' Cases are tested top to bottom and the first equal value wins. If two GuiTagsEnum
        ' members ever shared a number, only the earlier Case would run and the later handler
        ' could never be reached. Reordering Cases is harmless only while all tag values stay
        ' distinct.
        Select Case objectTag
            Case GuiTagsEnum.NULL_TAG
                ' NULL_TAG sends the request to Dispatch rather than to a kind-specific handler,
                ' so this is the only route in this Select by which a request can reach the
                ' by-name call in InvokeMethod.
                Return (Dispatch(inputValues))
            Case GuiTagsEnum.APPLICATION
                ' Each Case from here to Case Else only forwards the array; none of them inspects
                ' or changes it, so any checking of elements 1 onward happens in the called
                ' handler. Adding a new kind needs both a GuiTagsEnum member and a Case here that
                ' names its handler.
                Return (callGuiApplication(inputValues))
            Case GuiTagsEnum.APP_BOX_ENGINE
                Return (callGuiBox(inputValues))
            Case GuiTagsEnum.APP_BUTTON_CONTROL
                Return (callGuiButton(inputValues))
            Case GuiTagsEnum.APP_CALENDAR_CTRL
                Return (callGuiCalendar(inputValues))
            Case GuiTagsEnum.APP_CHECKBOX_CONTROL
                Return (callGuiCheckBox(inputValues))
            Case GuiTagsEnum.APP_COLLECTION
                Return (callGuiCollection(inputValues))
            Case GuiTagsEnum.APP_COMBO_CONTROL
                Return (callGuiComboBox(inputValues))
            Case GuiTagsEnum.APP_COMBOENTRY_ENGINE
                Return (callGuiComboBoxEntry(inputValues))
            Case GuiTagsEnum.APP_COMPONENT
                Return (callGuiComponent(inputValues))
            Case GuiTagsEnum.APP_COMPONENT_COLLECTION
                Return (callGuiComponentCollection(inputValues))
            Case GuiTagsEnum.APP_COMPONENT_TYPE
                Return (callGuiComponentType(inputValues))
            Case GuiTagsEnum.APP_CONNECTION
                Return (callGuiConnection(inputValues))
            Case GuiTagsEnum.APP_CONTAINER
                Return (callGuiContainer(inputValues))
            Case GuiTagsEnum.APP_CONTAINER_SHELL
                Return (callGuiContainerShell(inputValues))
            Case GuiTagsEnum.APP_CONTEXTMENU_ENGINE
                Return (callGuiContextMenu(inputValues))
            Case GuiTagsEnum.APP_CURRENT_FIELD_CONTROL
                Return (callGuiCTextField(inputValues))
            Case GuiTagsEnum.APP_CTRL_BARCHART
                Return (callGuiCtrlBarChart(inputValues))
            Case GuiTagsEnum.APP_CTRL_CALENDAR
                Return (callGuiCtrlCalendar(inputValues))
            Case GuiTagsEnum.APP_CTRL_CHART
                Return (callGuiCtrlChart(inputValues))
            Case GuiTagsEnum.APP_CTRL_CHART_ADAPTER
                Return (callGuiCtrlChartAdapter(inputValues))
            Case GuiTagsEnum.APP_CTRL_COLORSELECTOR
                Return (callGuiCtrlColorSelector(inputValues))
            Case GuiTagsEnum.APP_CTRL_GRIDVIEW
                Return (callGuiCtrlGridView(inputValues))
            Case GuiTagsEnum.APP_CTRL_HTML_VIEWER_1
                Return (callGuiCtrlHTMLViewer(inputValues))
            Case GuiTagsEnum.APP_CTRL_MAPENGINE
                Return (callGuiCtrlMapEngine(inputValues))
            Case GuiTagsEnum.APP_CTRL_NETPLAN
                Return (callGuiCtrlNetPlan(inputValues))
            Case GuiTagsEnum.APP_CTRL_OI
                Return (callGuiCtrlOfficeIntegration(inputValues))
            Case GuiTagsEnum.APP_CTRL_PICTURE
                Return (callGuiCtrlPicture(inputValues))
            Case GuiTagsEnum.APP_CTRL_SPLITTER
                Return (callGuiCtrlSplitter(inputValues))
            Case GuiTagsEnum.APP_CTRL_STAGINGAREA
                Return (callGuiCtrlStagingArea(inputValues))
            Case GuiTagsEnum.APP_CTRL_TEXTEDIT
                Return (callGuiCtrlTextEdit(inputValues))
            Case GuiTagsEnum.APP_CTRL_TOOLBAR
                Return (callGuiCtrlToolbar(inputValues))
            Case GuiTagsEnum.APP_CTRL_TREE
                Return (callGuiCtrlTree(inputValues))
            Case GuiTagsEnum.APP_CTRL_WEBVIEWER_2D
                Return (callGuiCtrlWebViewer2D(inputValues))
            Case GuiTagsEnum.APP_CTRL_WEBVIEWER_3D
                Return (callGuiCtrlWebViewer3D(inputValues))
            Case GuiTagsEnum.APP_CUSTOM_CONTROL
                Return (callGuiCustomControl(inputValues))
            Case GuiTagsEnum.APP_DIALOGSHELL
                Return (callGuiDialogShell(inputValues))
            Case GuiTagsEnum.APP_ERROR_TYPE
                Return (callGuiErrorType(inputValues))
            Case GuiTagsEnum.APP_EVENTTYPE
                Return (callGuiEventType(inputValues))
            Case GuiTagsEnum.APP_FRAME_WINDOW
                Return (callGuiFrameWindow(inputValues))
            Case GuiTagsEnum.APP_GOS_SHELL
                Return (callGuiGOSShell(inputValues))
            Case GuiTagsEnum.APP_GRIDVIEW_ENGINE
                Return (callGuiGridView(inputValues))
            Case GuiTagsEnum.APP_HTML_VIEWER
                Return (callGuiHTMLViewer(inputValues))
            Case GuiTagsEnum.APP_LABEL_COMP
                Return (callGuiLabel(inputValues))
            Case GuiTagsEnum.APP_MAGIC_DISP_IDS
                Return (callGuiMagicDispIDs(inputValues))
            Case GuiTagsEnum.APP_MAIN_WINDOW
                Return (callGuiMainWindow(inputValues))
            Case GuiTagsEnum.APP_MENU_ENGINE
                Return (callGuiMenu(inputValues))
            Case GuiTagsEnum.APP_MENUBAR_ENGINE
                Return (callGuiMenubar(inputValues))
            Case GuiTagsEnum.APP_MESSAGEBOX_BUTTON
                Return (callGuiMessageBoxOption(inputValues))
            Case GuiTagsEnum.APP_MESSAGEBOX_RESULT
                Return (callGuiMessageBoxResult(inputValues))
            Case GuiTagsEnum.APP_MESSAGEBOX_TYPE
                Return (callGuiMessageBoxType(inputValues))
            Case GuiTagsEnum.APP_MODAL_WINDOW
                Return (callGuiModalWindow(inputValues))
            Case GuiTagsEnum.APP_OI
                Return (callGuiOfficeIntegration(inputValues))
            Case GuiTagsEnum.APP_OKCODE_HISTORY
                Return (callGuiOkCodeField(inputValues))
            Case GuiTagsEnum.APP_PASSWORD_FIELD
                Return (callGuiPasswordField(inputValues))
            Case GuiTagsEnum.APP_PICTURE_CONTROL
                Return (callGuiPicture(inputValues))
            Case GuiTagsEnum.APP_RADIOBUTTON_CONTROL
                Return (callGuiRadioButton(inputValues))
            Case GuiTagsEnum.APP_SCROLLBAR_COMPONENT
                Return (callGuiScrollbar(inputValues))
            Case GuiTagsEnum.APP_SCROLLBAR_TYPE
                Return (callGuiScrollbarType(inputValues))
            Case GuiTagsEnum.APP_SCROLLCONTAINER
                Return (callGuiScrollContainer(inputValues))
            Case GuiTagsEnum.APP_SESSION
                Return (callGuiSession(inputValues))
            Case GuiTagsEnum.APP_SESSION_INFO
                Return (callGuiSessionInfo(inputValues))
            Case GuiTagsEnum.APP_SHELL
                Return (callGuiShell(inputValues))
            Case GuiTagsEnum.APP_SIMPLE_CONTAINER
                Return (callGuiSimpleContainer(inputValues))
            Case GuiTagsEnum.APP_STATUSBAR
                Return (callGuiStatusbar(inputValues))
            Case GuiTagsEnum.APP_TAB_CONTROL
                Return (callGuiTab(inputValues))
            Case GuiTagsEnum.APP_TABCOL_COMPONENT
                Return (callGuiTableColumn(inputValues))
            Case GuiTagsEnum.APP_TABLECONTROL_CONTROL
                Return (callGuiTableControl(inputValues))
            Case GuiTagsEnum.APP_TABROW_COMPONENT
                Return (callGuiTableRow(inputValues))
            Case GuiTagsEnum.APP_TABLESELECTION_TYPE
                Return (callGuiTableSelectionType(inputValues))
            Case GuiTagsEnum.APP_TABSTRIP_CONTROL
                Return (callGuiTabStrip(inputValues))
            Case GuiTagsEnum.APP_TEXTEDIT_CONTROL
                Return (callGuiTextedit(inputValues))
            Case GuiTagsEnum.APP_TEXTFIELD_CONTROL
                Return (callGuiTextField(inputValues))
            Case GuiTagsEnum.APP_TITLEBAR_COMPONENT
                Return (callGuiTitlebar(inputValues))
            Case GuiTagsEnum.APP_TOOLBAR_COMPONENT
                Return (callGuiToolbar(inputValues))
            Case GuiTagsEnum.APP_TOOLBARCTRL_COMPONENT
                Return (callGuiToolbarControl(inputValues))
            Case GuiTagsEnum.APP_TREE_CTRL
                Return (callGuiTree(inputValues))
            Case GuiTagsEnum.APP_USER_AREA
                Return (callGuiUserArea(inputValues))
            Case GuiTagsEnum.APP_UTILS
                Return (callGuiUtils(inputValues))
            Case GuiTagsEnum.APP_VCOMPONENT
                Return (callGuiVComponent(inputValues))
            Case GuiTagsEnum.APP_VCONTAINER
                Return (callGuiVContainer(inputValues))
            Case GuiTagsEnum.I_CALENDAR_SCRIPTING
                ' The I_ tags route to handlers whose names begin with callI, and they keep the
                ' same pass-through rule as the tags above: the array goes on untouched.
                Return (callICalendarScripting(inputValues))
            Case GuiTagsEnum.I_CHARTCTRL_SCRIPTING
                Return (callIChartCtrlScripting(inputValues))
            Case GuiTagsEnum.I_GRIDVIEWCTRL_SCRIPTING
                Return (callIGridViewCtrlScripting(inputValues))
            Case GuiTagsEnum.I_GuiMenubarTarget
                Return (callIGuiMenubarTarget(inputValues))
            Case GuiTagsEnum.I_GuiMenuTarget
                Return (callIGuiMenuTarget(inputValues))
            Case GuiTagsEnum.I_GuiSessionHost
                Return (callIGuiSessionHost(inputValues))
            Case GuiTagsEnum.I_IMAGE_CTRL_SCRIPTING
                Return (callIImageCtrlScripting(inputValues))
            Case GuiTagsEnum.I_SAP_BARC_CTRL_SCRIPTING
                Return (callISapBarcCtrlScripting(inputValues))
            Case GuiTagsEnum.I_SAP_BOX_TARGET
                Return (callISapBoxTarget(inputValues))
            Case GuiTagsEnum.I_SAP_BUTTON_TARGET
                Return (callISapButtonTarget(inputValues))
            Case GuiTagsEnum.I_SAP_CALENDAR
                Return (callISapCalendar(inputValues))
            Case GuiTagsEnum.I_SAP_CHECKBOX_TARGET
                Return (callISapCheckBoxTarget(inputValues))
            Case GuiTagsEnum.I_SAP_COLLECTION_TARGET
                Return (callISapCollectionTarget(inputValues))
            Case GuiTagsEnum.I_SAP_COMBOBOXENTRY_TARGET
                Return (callISapComboBoxEntryTarget(inputValues))
            Case GuiTagsEnum.I_SAP_COMBOBOX_TARGET
                Return (callISapComboBoxTarget(inputValues))
            Case GuiTagsEnum.I_SAP_COMPONENT_TARGET
                Return (callISapComponentTarget(inputValues))
            Case GuiTagsEnum.I_SAP_CONNECTION_TARGET
                Return (callISapConnectionTarget(inputValues))
            Case GuiTagsEnum.I_SAP_CONTAINER_TARGET
                Return (callISapContainerTarget(inputValues))
            Case GuiTagsEnum.I_SAP_CONTEXTMENU_TARGET
                Return (callISapContextMenuTarget(inputValues))
            Case GuiTagsEnum.I_SAP_CONTROL_TARGET
                Return (callISapControlTarget(inputValues))
            Case GuiTagsEnum.I_SAP_CTEXTFIELD
                Return (callISapCTextField(inputValues))
            Case GuiTagsEnum.I_SAP_CUSTOMCONTAINER_TARGET
                Return (callISapCustomContainerTarget(inputValues))
            Case GuiTagsEnum.I_SAP_CUSTOMCONTROL_TARGET
                Return (callISapCustomControlTarget(inputValues))
            Case GuiTagsEnum.I_SAP_DIALOGSHELL
                Return (callISapDialogShell(inputValues))
            Case GuiTagsEnum.I_SAP_DOCUMENTCONTAINER_CONTROL_SCRIPTING
                Return (callISAPDocumentContainerControlScripting(inputValues))
            Case GuiTagsEnum.I_SAP_GENERICCOLLECTION
                Return (callISapGenericCollection(inputValues))
            Case GuiTagsEnum.I_SAP_GENERICENUM_TARGET
                Return (callISapGenericEnumTarget(inputValues))
            Case GuiTagsEnum.I_SAP_GOSCONTAINER_TARGET
                Return (callISapGosContainerTarget(inputValues))
            Case GuiTagsEnum.I_SAP_GRADP_CTRL_SCRIPTING
                Return (callISapGradpCtrlScripting(inputValues))
            Case GuiTagsEnum.I_SAP_GRIDVIEW_TARGET
                Return (callISapGridViewTarget(inputValues))
            Case GuiTagsEnum.I_SAP_HTML_CONTROL_SCRIPTING
                Return (callISAPHTMLControlScripting(inputValues))
            Case GuiTagsEnum.I_SAP_HTML_VIEWER
                Return (callISapHTMLViewer(inputValues))
            Case GuiTagsEnum.I_SAP_LABEL_TARGET
                Return (callISapLabelTarget(inputValues))
            Case GuiTagsEnum.I_SAP_MAINWINDOW_TARGET
                Return (callISapMainWindowTarget(inputValues))
            Case GuiTagsEnum.I_SAP_MAP_CTRL_SCRIPTING
                Return (callISapMapCtrlScripting(inputValues))
            Case GuiTagsEnum.I_SAP_MODALWINDOW_TARGET
                Return (callISapModalWindowTarget(inputValues))
            Case GuiTagsEnum.I_SAP_NETZ_CTRL_SCRIPTING
                Return (callISapNetzCtrlScripting(inputValues))
            Case GuiTagsEnum.I_SAP_OI
                Return (callISapOfficeIntegration(inputValues))
            Case GuiTagsEnum.I_SAP_OKCODE_FIELD_TARGET
                Return (callISapOkCodeFieldTarget(inputValues))
            Case GuiTagsEnum.I_SAP_PASSWORD_FIELD
                Return (callISapPasswordField(inputValues))
            Case GuiTagsEnum.I_SAP_PICTURE_TARGET
                Return (callISapPictureTarget(inputValues))
            Case GuiTagsEnum.I_SAP_RADIOBUTTON_TARGET
                Return (callISapRadioButtonTarget(inputValues))
            Case GuiTagsEnum.I_SAP_SCREEN_TARGET
                Return (callISapScreenTarget(inputValues))
            Case GuiTagsEnum.I_SAP_SCROLLBAR_TARGET
                Return (callISapScrollbarTarget(inputValues))
            Case GuiTagsEnum.I_SAP_SCROLLCONTAINER_TARGET
                Return (callISapScrollContainerTarget(inputValues))
            Case GuiTagsEnum.I_SAP_SELECTOR_CTRL_SCRIPTING
                Return (callISapSelectorCtrlScripting(inputValues))
            Case GuiTagsEnum.I_SAP_SESSION_EVENTS
                Return (callISapSessionEvents(inputValues))
            Case GuiTagsEnum.I_SAP_SESSION_EVENTS_ADAPTER
                Return (callISapSessionEventsAdapter(inputValues))
            Case GuiTagsEnum.I_SAP_SESSION_EVENTS_ACTIVATEDEVENT
                ' Each session event kind has its own tag and handler, separate from the
                ' I_SAP_SESSION_EVENTS and adapter tags just above, so a caller must send the tag
                ' for the exact kind it means.
                Return (callISapSessionEvents_ActivatedEvent(inputValues))
            Case GuiTagsEnum.I_SAP_SESSION_EVENTS_AUTOMATIONFCODEEVENT
                Return (callISapSessionEvents_AutomationFCodeEvent(inputValues))
            Case GuiTagsEnum.I_SAP_SESSION_EVENTS_CHANGEEVENT
                Return (callISapSessionEvents_ChangeEvent(inputValues))
            Case GuiTagsEnum.I_SAP_SESSION_EVENTS_CONTEXTMENUEVENT
                Return (callISapSessionEvents_ContextMenuEvent(inputValues))
            Case GuiTagsEnum.I_SAP_SESSION_EVENTS_DESTROYEVENT
                Return (callISapSessionEvents_DestroyEvent(inputValues))
            Case GuiTagsEnum.I_SAP_SESSION_EVENTS_ENDREQUESTEVENT
                Return (callISapSessionEvents_EndRequestEvent(inputValues))
            Case GuiTagsEnum.I_SAP_SESSION_EVENTS_ERROREVENT
                Return (callISapSessionEvents_ErrorEvent(inputValues))
            Case GuiTagsEnum.I_SAP_SESSION_EVENTS_HITEVENT
                Return (callISapSessionEvents_HitEvent(inputValues))
            Case GuiTagsEnum.I_SAP_SESSION_EVENTS_STARTREQUESTEVENT
                Return (callISapSessionEvents_StartRequestEvent(inputValues))
            Case GuiTagsEnum.I_SAP_SESSION_INFO_TARGET
                Return (callISapSessionInfoTarget(inputValues))
            Case GuiTagsEnum.I_SAP_SESSION_TARGET
                Return (callISapSessionTarget(inputValues))
            Case GuiTagsEnum.I_SAP_SHELL
                Return (callISapShell(inputValues))
            Case GuiTagsEnum.I_SAP_SIMPLECONTAINER_TARGET
                Return (callISapSimpleContainerTarget(inputValues))
            Case GuiTagsEnum.I_SAP_SPLIT_CTRL_SCRIPTING
                Return (callISapSplitCtrlScripting(inputValues))
            Case GuiTagsEnum.I_SAP_STAGE_CTRL_SCRIPTING
                Return (callISapStageCtrlScripting(inputValues))
            Case GuiTagsEnum.I_SAP_STATUSBAR_TARGET
                Return (callISapStatusbarTarget(inputValues))
            Case GuiTagsEnum.I_SAP_TABBED_PANE
                Return (callISapTabbedPane(inputValues))
            Case GuiTagsEnum.I_SAP_TABLECOLUMN_TARGET
                Return (callISapTableColumnTarget(inputValues))
            Case GuiTagsEnum.I_SAP_TABLECONTROL_TARGET
                Return (callISapTableControlTarget(inputValues))
            Case GuiTagsEnum.I_SAP_TABROW_TARGET
                Return (callISapTableRowTarget(inputValues))
            Case GuiTagsEnum.I_SAP_TAB_TARGET
                Return (callISapTabTarget(inputValues))
            Case GuiTagsEnum.I_SAP_TEXTEDIT_TARGET
                Return (callISapTexteditTarget(inputValues))
            Case GuiTagsEnum.I_SAP_TEXTFIELD_TARGET
                Return (callISapTextFieldTarget(inputValues))
            Case GuiTagsEnum.I_SAP_TITLEBAR_TARGET
                Return (callISapTitleBarTarget(inputValues))
            Case GuiTagsEnum.I_SAP_TOOLBARCONTROL_TARGET
                Return (callISapToolbarControlTarget(inputValues))
            Case GuiTagsEnum.I_SAP_TOOLBAR_CTRL_SCRIPTING
                Return (callISAPToolbarScripting(inputValues))
            Case GuiTagsEnum.I_SAP_TOOLBAR_TARGET
                Return (callISapToolbarTarget(inputValues))
            Case GuiTagsEnum.I_SAP_TREE_TARGET
                Return (callISapTreeTarget(inputValues))
            Case GuiTagsEnum.I_SAP_UTILS
                Return (callISapUtils(inputValues))
            Case GuiTagsEnum.I_SAP_VCONTAINER_TARGET
                Return (callISapVContainerTarget(inputValues))
            Case GuiTagsEnum.I_SAP_WINDOW_TARGET
                Return (callISapWindowTarget(inputValues))
            Case GuiTagsEnum.I_TABLETREE_CONTROL_SCRIPTING
                Return (callITableTreeControlScripting(inputValues))
            Case GuiTagsEnum.I_TEXTEDIT_CTRL_SCRIPTING
                Return (callITextEditCtrlScripting(inputValues))
            Case GuiTagsEnum.I_WEBVIEWER_2d_SCRIPTING
                Return (callIWebViewer2DScripting(inputValues))
            Case GuiTagsEnum.I_WEBVIEWER_3d_SCRIPTING
                Return (callIWebViewer3DScripting(inputValues))
            Case GuiTagsEnum.E_SapGenericEnum_TARGET    'Virtual Enum Object.'
                Return (callSapGenericEnumTarget(inputValues))
            Case GuiTagsEnum._Dsapfewse
                ' Tags with a leading underscore map to handlers named call followed by the tag
                ' name, underscore included; this pattern holds for every Case from here down to
                ' Case Else.
                Return (call_Dsapfewse(inputValues))
            Case GuiTagsEnum._DsapfewseEvents
                Return (call_DsapfewseEvents(inputValues))
            Case GuiTagsEnum._DsapfewseEventsAdapter
                Return (call_DsapfewseEventsAdapter(inputValues))
            Case GuiTagsEnum._DsapfewseEvents_CreateSessionEvent
                Return (call_DsapfewseEvents_CreateSessionEvent(inputValues))
            Case GuiTagsEnum._DsapfewseEvents_DestroySessionEvent
                Return (call_DsapfewseEvents_DestroySessionEvent(inputValues))
            Case GuiTagsEnum._DsapfewseEvents_ErrorEvent
                Return (call_DsapfewseEvents_ErrorEvent(inputValues))
            Case GuiTagsEnum._DsapfewseEvents_IgnoreSessionEvent
                Return (call_DsapfewseEvents_IgnoreSessionEvent(inputValues))
            Case GuiTagsEnum._IControlScriptingEvents
                Return (call_IControlScriptingEvents(inputValues))
            Case GuiTagsEnum._IControlScriptingEventsAdapter
                Return (call_IControlScriptingEventsAdapter(inputValues))
            Case GuiTagsEnum._IControlScriptingEvents_ChangeEvent
                Return (call_IControlScriptingEvents_ChangeEvent(inputValues))
            Case GuiTagsEnum._IWebViewer2DScriptingEvents
                Return (call_IWebViewer2DScriptingEvents(inputValues))
            Case GuiTagsEnum._IWebViewer2DScriptingEventsAdapter
                Return (call_IWebViewer2DScriptingEventsAdapter(inputValues))
            Case GuiTagsEnum._IWebviewer3DScriptingEvents
                Return (call_IWebviewer3DScriptingEvents(inputValues))
            Case GuiTagsEnum._IWebviewer3DScriptingEventsAdapter
                Return (call_IWebviewer3DScriptingEventsAdapter(inputValues))
            Case Else
                ' A tag with no Case returns "0", the same text the shown handlers return after a
                ' completed call, so the reply alone does not tell the caller whether the tag was
                ' recognised.
                Return ("0")
        End Select
    End Function

    ''' <summary>
    ''' Runs the one late-bound call that Dispatch hands on for a code with no Case of its own.
    ''' Element 2 is the object reference, element 3 the member's name and elements 4 onward its
    ''' arguments, each through ValueOf. The call reads a property or calls a method. A Boolean,
    ''' Integer, Short or String result comes back through its typed helper, any other result
    ''' through DispatchVariant, and no result as "0". Errors are left to Dispatch's Catch.
    ''' </summary>
    Public Function InvokeMethod(ByVal inputValues() As String) As String
        ' Sizes the argument array to hold elements 4 onward. With 7 elements the upper bound is 7
        ' - 5 = 2, giving slots 0 to 2 for elements 4, 5 and 6. With exactly 4 elements the upper
        ' bound is -1, which makes an empty array, so the member is called with no arguments.
        Dim args(inputValues.Length - 5) As Object
        ' The index i - 4 shifts the operands down so that element 4 lands in args(0). The loop
        ' body never runs when the array holds only 4 elements.
        For i As Integer = 4 To inputValues.Length - 1
            ' ValueOf turns each text operand into the object passed to the member, so its
            ' conversion decides the types the target receives.
            args(i - 4) = ValueOf(inputValues(i))
        Next
        ' CallByName looks up the member named in element 3 at run time on the object GetObject
        ' returns for element 2. A misspelled name or a wrong argument count therefore fails only
        ' here, as an exception. CallType.Get is used for every request, whatever kind of member
        ' is named.
        Dim result As Object = CallByName(GetObject(inputValues(2)), inputValues(3), CallType.Get, args)
        ' This check comes first because TypeOf on Nothing is False for every type, so a missing
        ' result would otherwise fall past all four typed branches and reach DispatchVariant.
        If result Is Nothing Then
            Return "0"
        ElseIf TypeOf result Is Boolean Then
            Return BoolVariant(result)
        ElseIf TypeOf result Is Integer Then
            Return IntVariant(result)
        ElseIf TypeOf result Is Short Then
            Return ShortVariant(result)
        ElseIf TypeOf result Is String Then
            Return StringVariant(result)
        End If
        Return DispatchVariant(result)
    End Function

#Region " Switch Methods - Auto-Generated "

#Region " GuiApplication "
    ''' <summary>
    ''' Handles GuiApplication selectors. Two selectors register or unregister a listener on the
    ''' object from element 2; any other selector does nothing and returns "0". Both listener paths
    ''' need at least four elements, since they read elements 2 and 3.
    ''' </summary>
    Public Function callGuiApplication(ByVal inputValues() As String) As String
        Dim selector As Integer
        Dim objectRef As Object
        ' Element 1 is the selector. The same CInt rules as for the tag apply, so non-numeric text
        ' throws before any object is looked up.
        selector = CInt(inputValues(1))
        Select Case selector
            Case GuiApplicationEnum.ADD_dsapfewseeventslistener_exec
                ' objectRef is typed Object, so the next call is late-bound:
                ' add_DsapfewseEventsListener is looked up on the object at run time, and an
                ' object without that member throws at run time instead of failing to compile.
                objectRef = GetObject(inputValues(2))
                ' Element 3 also goes through GetObject, so it must refer to a listener object in
                ' the same form as element 2, not carry a literal value.
                objectRef.add_DsapfewseEventsListener(GetObject(inputValues(3)))
                ' Any value the listener call returns is discarded, so "0" reports nothing about
                ' whether the add changed anything.
                Return ("0")
            ' Mirrors the add path with the same two operands, element 2 as the source and element
            ' 3 as the listener, but calls remove_ instead of add_.
            Case GuiApplicationEnum.REMOVE_dsapfewseeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.remove_DsapfewseEventsListener(GetObject(inputValues(3)))
                Return ("0")
            ' An unknown selector returns "0" without calling GetObject, the same reply as a
            ' successful add or remove, and elements 2 and 3 may be absent.
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiBox "
    ''' <summary>
    ''' Every selector reaches Case Else and returns "0". The only work is the CInt on element 1, so
    ''' a non-numeric selector still throws, while a numeric one has no effect.
    ''' </summary>
    Public Function callGuiBox(ByVal inputValues() As String) As String
        Dim selector As Integer
        selector = CInt(inputValues(1))
        Select Case selector
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiButton "
    ''' <summary>
    ''' No selector has a Case of its own, so every numeric selector returns "0" without touching
    ''' any object, and elements after 1 are never read.
    ''' </summary>
    Public Function callGuiButton(ByVal inputValues() As String) As String
        Dim selector As Integer
        selector = CInt(inputValues(1))
        Select Case selector
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCalendar "
    ''' <summary>
    ''' The selector is parsed and then discarded. The reply is "0" unless element 1 is missing or
    ''' not numeric, in which case an exception is thrown instead.
    ''' </summary>
    Public Function callGuiCalendar(ByVal inputValues() As String) As String
        Dim selector As Integer
        selector = CInt(inputValues(1))
        Select Case selector
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCheckBox "
    ''' <summary>
    ''' Any numeric selector ends in Case Else. A new selector needs its own Case placed before Case
    ''' Else, because Case Else takes every value that reaches it.
    ''' </summary>
    Public Function callGuiCheckBox(ByVal inputValues() As String) As String
        Dim selector As Integer
        selector = CInt(inputValues(1))
        Select Case selector
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCollection "
    ''' <summary>
    ''' Returns "0" for every numeric selector. An array with fewer than two elements throws
    ''' IndexOutOfRangeException when element 1 is read.
    ''' </summary>
    Public Function callGuiCollection(ByVal inputValues() As String) As String
        Dim selector As Integer
        selector = CInt(inputValues(1))
        Select Case selector
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiComboBox "
    ''' <summary>
    ''' Reads element 1 only to convert it, looks up no object and returns "0".
    ''' </summary>
    Public Function callGuiComboBox(ByVal inputValues() As String) As String
        Dim selector As Integer
        selector = CInt(inputValues(1))
        Select Case selector
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiComboBoxEntry "
    ''' <summary>
    ''' The Select has only Case Else, so the selector's value cannot change the outcome. Its one
    ''' effect is that CInt rejects non-numeric text by throwing.
    ''' </summary>
    Public Function callGuiComboBoxEntry(ByVal inputValues() As String) As String
        Dim selector As Integer
        selector = CInt(inputValues(1))
        Select Case selector
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiComponent "
    ''' <summary>
    ''' Unlike the handlers around it, no branch of this Select returns. Control falls through to
    ''' the Return after End Select, so every numeric selector, REMOVE_listener_exec included,
    ''' yields "0" and no object is looked up.
    ''' </summary>
    Public Function callGuiComponent(ByVal inputValues() As String) As String
        Dim selector As Integer
        selector = CInt(inputValues(1))
        Select Case selector
            ' This Case has no statements, so a match simply leaves the Select and continues to
            ' the Return below.
            Case GuiComponentEnum.REMOVE_listener_exec
        End Select
        ' The single exit shared by matched and unmatched selectors.
        Return ("0")
    End Function
#End Region


#Region " GuiComponentCollection "
    ''' <summary>
    ''' Every numeric selector goes to Case Else and returns "0"; no element after 1 is read.
    ''' </summary>
    Public Function callGuiComponentCollection(ByVal inputValues() As String) As String
        Dim selector As Integer
        selector = CInt(inputValues(1))
        Select Case selector
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiComponentType "
    ''' <summary>
    ''' Converting the selector is the only step; the reply is "0" for any selector that CInt
    ''' accepts.
    ''' </summary>
    Public Function callGuiComponentType(ByVal inputValues() As String) As String
        Dim selector As Integer
        selector = CInt(inputValues(1))
        Select Case selector
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiConnection "
    ''' <summary>
    ''' Returns "0" for any numeric selector without reading an object element, so a two-element
    ''' array is enough to get through this handler without error.
    ''' </summary>
    Public Function callGuiConnection(ByVal inputValues() As String) As String
        Dim selector As Integer
        selector = CInt(inputValues(1))
        Select Case selector
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiContainer "
    ''' <summary>
    ''' Has the same single Case Else form: a numeric selector yields "0", and a non-numeric one
    ''' throws InvalidCastException to callSwitch's caller.
    ''' </summary>
    Public Function callGuiContainer(ByVal inputValues() As String) As String
        Dim selector As Integer
        selector = CInt(inputValues(1))
        Select Case selector
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiContainerShell "
    ''' <summary>
    ''' Every numeric selector returns "0"; nothing beyond element 1 is used.
    ''' </summary>
    Public Function callGuiContainerShell(ByVal inputValues() As String) As String
        Dim selector As Integer
        selector = CInt(inputValues(1))
        Select Case selector
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiContextMenu "
    ''' <summary>
    ''' The selector is converted and ignored, and the reply is "0".
    ''' </summary>
    Public Function callGuiContextMenu(ByVal inputValues() As String) As String
        Dim selector As Integer
        selector = CInt(inputValues(1))
        Select Case selector
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCTextField "
    ''' <summary>
    ''' Only Case Else exists, so the reply is "0" for every selector that converts to an Integer.
    ''' </summary>
    Public Function callGuiCTextField(ByVal inputValues() As String) As String
        Dim selector As Integer
        selector = CInt(inputValues(1))
        Select Case selector
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCtrlBarChart "
    ''' <summary>
    ''' One selector adds and one removes an IControlScriptingEvents listener on the object from
    ''' element 2, taking the listener from element 3. The same two-selector layout repeats in each
    ''' callGuiCtrl handler below, and each matches against its own enum, so the selector numbers
    ''' can differ from kind to kind.
    ''' </summary>
    Public Function callGuiCtrlBarChart(ByVal inputValues() As String) As String
        Dim selector As Integer
        Dim objectRef As Object
        selector = CInt(inputValues(1))
        Select Case selector
            ' Compared against GuiCtrlBarChartEnum rather than a shared enum, so a selector number
            ' that is valid for another kind may mean something else here or nothing at all.
            Case GuiCtrlBarChartEnum.ADD_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                ' Late-bound on objectRef: the target must expose
                ' add_IControlScriptingEventsListener at run time, or the call throws.
                objectRef.add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case GuiCtrlBarChartEnum.REMOVE_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                ' Uses the same element 2 and element 3 as the add path.
                objectRef.remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            ' Returns without calling GetObject, so element 2 may be absent for an unknown
            ' selector.
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCtrlCalendar "
    ''' <summary>
    ''' The same listener add and remove pair as callGuiCtrlBarChart, keyed by GuiCtrlCalendarEnum;
    ''' any other selector returns "0" with no object looked up.
    ''' </summary>
    Public Function callGuiCtrlCalendar(ByVal inputValues() As String) As String
        Dim selector As Integer
        Dim objectRef As Object
        selector = CInt(inputValues(1))
        Select Case selector
            Case GuiCtrlCalendarEnum.ADD_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                ' Needs at least four elements. With fewer, element 2 has already been resolved
                ' into objectRef on the line above before the read of element 3 throws
                ' IndexOutOfRangeException.
                objectRef.add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case GuiCtrlCalendarEnum.REMOVE_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCtrlChart "
    ''' <summary>
    ''' The same add and remove listener pair, matched against GuiCtrlChartEnum.
    ''' </summary>
    Public Function callGuiCtrlChart(ByVal inputValues() As String) As String
        Dim selector As Integer
        Dim objectRef As Object
        selector = CInt(inputValues(1))
        Select Case selector
            Case GuiCtrlChartEnum.ADD_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                ' Both operands are resolved before the listener is changed: element 2 into
                ' objectRef first, then element 3 as the argument. An error in either lookup
                ' therefore stops the request before the add call runs.
                objectRef.add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case GuiCtrlChartEnum.REMOVE_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCtrlChartAdapter "
    ''' <summary>
    ''' The same listener pair, matched against GuiCtrlChartAdapterEnum, with the same four-element
    ''' need on the add and remove paths.
    ''' </summary>
    Public Function callGuiCtrlChartAdapter(ByVal inputValues() As String) As String
        Dim selector As Integer
        Dim objectRef As Object
        selector = CInt(inputValues(1))
        Select Case selector
            Case GuiCtrlChartAdapterEnum.ADD_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                ' An exception raised inside the late-bound call is not caught in this function
                ' and propagates through callSwitch to its caller.
                objectRef.add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case GuiCtrlChartAdapterEnum.REMOVE_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCtrlColorSelector "
    ''' <summary>
    ''' The add and remove listener pair for GuiCtrlColorSelectorEnum selectors; other selectors
    ''' return "0".
    ''' </summary>
    Public Function callGuiCtrlColorSelector(ByVal inputValues() As String) As String
        Dim selector As Integer
        Dim objectRef As Object
        selector = CInt(inputValues(1))
        Select Case selector
            Case GuiCtrlColorSelectorEnum.ADD_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case GuiCtrlColorSelectorEnum.REMOVE_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                ' The remove call acts on the object resolved from element 2 in this request.
                objectRef.remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCtrlGridView "
    ''' <summary>
    ''' The add and remove listener pair, matched against GuiCtrlGridViewEnum.
    ''' </summary>
    Public Function callGuiCtrlGridView(ByVal inputValues() As String) As String
        Dim selector As Integer
        Dim objectRef As Object
        selector = CInt(inputValues(1))
        Select Case selector
            Case GuiCtrlGridViewEnum.ADD_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                ' Any value returned by the add call is discarded, and the reply stays "0".
                objectRef.add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case GuiCtrlGridViewEnum.REMOVE_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCtrlHTMLViewer "
    ''' <summary>
    ''' The add and remove listener pair, matched against GuiCtrlHTMLViewerEnum; a selector without
    ''' a Case returns "0".
    ''' </summary>
    Public Function callGuiCtrlHTMLViewer(ByVal inputValues() As String) As String
        Dim selector As Integer
        Dim objectRef As Object
        selector = CInt(inputValues(1))
        Select Case selector
            Case GuiCtrlHTMLViewerEnum.ADD_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case GuiCtrlHTMLViewerEnum.REMOVE_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCtrlMapEngine "
    ''' <summary>
    ''' The add and remove listener pair, matched against GuiCtrlMapEngineEnum.
    ''' </summary>
    Public Function callGuiCtrlMapEngine(ByVal inputValues() As String) As String
        Dim selector As Integer
        Dim objectRef As Object
        selector = CInt(inputValues(1))
        Select Case selector
            Case GuiCtrlMapEngineEnum.ADD_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case GuiCtrlMapEngineEnum.REMOVE_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCtrlNetPlan "
    ''' <summary>
    ''' The add and remove listener pair, matched against GuiCtrlNetPlanEnum; elements 2 and 3 are
    ''' read only on those two paths.
    ''' </summary>
    Public Function callGuiCtrlNetPlan(ByVal inputValues() As String) As String
        Dim selector As Integer
        Dim objectRef As Object
        selector = CInt(inputValues(1))
        Select Case selector
            Case GuiCtrlNetPlanEnum.ADD_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case GuiCtrlNetPlanEnum.REMOVE_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCtrlOfficeIntegration "
    ''' <summary>
    ''' The add and remove listener pair, matched against GuiCtrlOfficeIntegrationEnum.
    ''' </summary>
    Public Function callGuiCtrlOfficeIntegration(ByVal inputValues() As String) As String
        Dim selector As Integer
        Dim objectRef As Object
        selector = CInt(inputValues(1))
        Select Case selector
            Case GuiCtrlOfficeIntegrationEnum.ADD_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case GuiCtrlOfficeIntegrationEnum.REMOVE_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCtrlPicture "
    ''' <summary>
    ''' The add and remove listener pair, matched against GuiCtrlPictureEnum; other selectors return
    ''' "0" without a lookup.
    ''' </summary>
    Public Function callGuiCtrlPicture(ByVal inputValues() As String) As String
        Dim selector As Integer
        Dim objectRef As Object
        selector = CInt(inputValues(1))
        Select Case selector
            Case GuiCtrlPictureEnum.ADD_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case GuiCtrlPictureEnum.REMOVE_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCtrlSplitter "
    ''' <summary>
    ''' The add and remove listener pair, matched against GuiCtrlSplitterEnum.
    ''' </summary>
    Public Function callGuiCtrlSplitter(ByVal inputValues() As String) As String
        Dim selector As Integer
        Dim objectRef As Object
        selector = CInt(inputValues(1))
        Select Case selector
            Case GuiCtrlSplitterEnum.ADD_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case GuiCtrlSplitterEnum.REMOVE_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCtrlStagingArea "
    ''' <summary>
    ''' The add and remove listener pair, matched against GuiCtrlStagingAreaEnum.
    ''' </summary>
    Public Function callGuiCtrlStagingArea(ByVal inputValues() As String) As String
        Dim selector As Integer
        Dim objectRef As Object
        selector = CInt(inputValues(1))
        Select Case selector
            Case GuiCtrlStagingAreaEnum.ADD_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case GuiCtrlStagingAreaEnum.REMOVE_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#Region " GuiCtrlTextEdit "
    ''' <summary>
    ''' The add and remove listener pair, matched against GuiCtrlTextEditEnum. Like each listener
    ''' handler, it returns "0" on every path that completes, so a caller learns of a failure only
    ''' through an exception.
    ''' </summary>
    Public Function callGuiCtrlTextEdit(ByVal inputValues() As String) As String
        Dim selector As Integer
        Dim objectRef As Object
        selector = CInt(inputValues(1))
        Select Case selector
            Case GuiCtrlTextEditEnum.ADD_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.add_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case GuiCtrlTextEditEnum.REMOVE_icontrolscriptingeventslistener_exec
                objectRef = GetObject(inputValues(2))
                objectRef.remove_IControlScriptingEventsListener(GetObject(inputValues(3)))
                Return ("0")
            Case Else
                Return ("0")
        End Select
    End Function
#End Region


#End Region

End Module
