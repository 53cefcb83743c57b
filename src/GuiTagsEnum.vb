''' <summary>
''' Object-kind tags that callSwitch reads from element 0 of a request. NULL_TAG hands the
''' request to Dispatch; the others are numbered in the order that callSwitch lists its cases.
''' </summary>
Enum GuiTagsEnum
    ''' <summary>
    ''' NULL_TAG is 0. That is also the value an unassigned GuiTagsEnum variable or field holds by
    ''' default, so a tag that is left unset selects this member rather than any object kind.
    ''' </summary>
    NULL_TAG = 0
    ''' <summary>
    ''' Every value is written out explicitly, so adding or moving a member renumbers nothing by
    ''' itself. The run from 0 to 178 has no gaps, and keeping it that way means editing each later
    ''' value by hand.
    ''' </summary>
    APPLICATION = 1
    APP_BOX_ENGINE = 2
    APP_BUTTON_CONTROL = 3
    APP_CALENDAR_CTRL = 4
    APP_CHECKBOX_CONTROL = 5
    APP_COLLECTION = 6
    APP_COMBO_CONTROL = 7
    APP_COMBOENTRY_ENGINE = 8
    APP_COMPONENT = 9
    APP_COMPONENT_COLLECTION = 10
    APP_COMPONENT_TYPE = 11
    APP_CONNECTION = 12
    APP_CONTAINER = 13
    APP_CONTAINER_SHELL = 14
    APP_CONTEXTMENU_ENGINE = 15
    APP_CURRENT_FIELD_CONTROL = 16
    APP_CTRL_BARCHART = 17
    APP_CTRL_CALENDAR = 18
    APP_CTRL_CHART = 19
    APP_CTRL_CHART_ADAPTER = 20
    APP_CTRL_COLORSELECTOR = 21
    APP_CTRL_GRIDVIEW = 22
    APP_CTRL_HTML_VIEWER_1 = 23
    APP_CTRL_MAPENGINE = 24
    APP_CTRL_NETPLAN = 25
    APP_CTRL_OI = 26
    APP_CTRL_PICTURE = 27
    APP_CTRL_SPLITTER = 28
    APP_CTRL_STAGINGAREA = 29
    APP_CTRL_TEXTEDIT = 30
    APP_CTRL_TOOLBAR = 31
    APP_CTRL_TREE = 32
    APP_CTRL_WEBVIEWER_2D = 33
    APP_CTRL_WEBVIEWER_3D = 34
    APP_CUSTOM_CONTROL = 35
    APP_DIALOGSHELL = 36
    APP_ERROR_TYPE = 37
    APP_EVENTTYPE = 38
    APP_FRAME_WINDOW = 39
    APP_GOS_SHELL = 40
    APP_GRIDVIEW_ENGINE = 41
    APP_HTML_VIEWER = 42
    APP_LABEL_COMP = 43
    APP_MAGIC_DISP_IDS = 44
    APP_MAIN_WINDOW = 45
    APP_MENU_ENGINE = 46
    APP_MENUBAR_ENGINE = 47
    APP_MESSAGEBOX_BUTTON = 48
    APP_MESSAGEBOX_RESULT = 49
    APP_MESSAGEBOX_TYPE = 50
    APP_MODAL_WINDOW = 51
    APP_OI = 52
    APP_OKCODE_HISTORY = 53
    APP_PASSWORD_FIELD = 54
    APP_PICTURE_CONTROL = 55
    APP_RADIOBUTTON_CONTROL = 56
    APP_SCROLLBAR_COMPONENT = 57
    APP_SCROLLBAR_TYPE = 58
    APP_SCROLLCONTAINER = 59
    APP_SESSION = 60
    APP_SESSION_INFO = 61
    APP_SHELL = 62
    APP_SIMPLE_CONTAINER = 63
    APP_STATUSBAR = 64
    APP_TAB_CONTROL = 65
    APP_TABCOL_COMPONENT = 66
    APP_TABLECONTROL_CONTROL = 67
    APP_TABROW_COMPONENT = 68
    APP_TABLESELECTION_TYPE = 69
    APP_TABSTRIP_CONTROL = 70
    APP_TEXTEDIT_CONTROL = 71
    APP_TEXTFIELD_CONTROL = 72
    APP_TITLEBAR_COMPONENT = 73
    APP_TOOLBAR_COMPONENT = 74
    APP_TOOLBARCTRL_COMPONENT = 75
    APP_TREE_CTRL = 76
    APP_USER_AREA = 77
    APP_UTILS = 78
    APP_VCOMPONENT = 79
    APP_VCONTAINER = 80
    ''' <summary>
    ''' The I_ names take 81 to 163, straight after the APP_ names end at 80.
    ''' </summary>
    I_CALENDAR_SCRIPTING = 81
    I_CHARTCTRL_SCRIPTING = 82
    I_GRIDVIEWCTRL_SCRIPTING = 83
    I_GuiMenubarTarget = 84
    I_GuiMenuTarget = 85
    I_GuiSessionHost = 86
    I_IMAGE_CTRL_SCRIPTING = 87
    I_SAP_BARC_CTRL_SCRIPTING = 88
    I_SAP_BOX_TARGET = 89
    I_SAP_BUTTON_TARGET = 90
    I_SAP_CALENDAR = 91
    I_SAP_CHECKBOX_TARGET = 92
    I_SAP_COLLECTION_TARGET = 93
    I_SAP_COMBOBOXENTRY_TARGET = 94
    I_SAP_COMBOBOX_TARGET = 95
    I_SAP_COMPONENT_TARGET = 96
    I_SAP_CONNECTION_TARGET = 97
    I_SAP_CONTAINER_TARGET = 98
    I_SAP_CONTEXTMENU_TARGET = 99
    I_SAP_CONTROL_TARGET = 100
    I_SAP_CTEXTFIELD = 101
    I_SAP_CUSTOMCONTAINER_TARGET = 102
    I_SAP_CUSTOMCONTROL_TARGET = 103
    I_SAP_DIALOGSHELL = 104
    I_SAP_DOCUMENTCONTAINER_CONTROL_SCRIPTING = 105
    I_SAP_GENERICCOLLECTION = 106
    I_SAP_GENERICENUM_TARGET = 107
    I_SAP_GOSCONTAINER_TARGET = 108
    I_SAP_GRADP_CTRL_SCRIPTING = 109
    I_SAP_GRIDVIEW_TARGET = 110
    I_SAP_HTML_CONTROL_SCRIPTING = 111
    I_SAP_HTML_VIEWER = 112
    I_SAP_LABEL_TARGET = 113
    I_SAP_MAINWINDOW_TARGET = 114
    I_SAP_MAP_CTRL_SCRIPTING = 115
    I_SAP_MODALWINDOW_TARGET = 116
    I_SAP_NETZ_CTRL_SCRIPTING = 117
    I_SAP_OI = 118
    I_SAP_OKCODE_FIELD_TARGET = 119
    I_SAP_PASSWORD_FIELD = 120
    I_SAP_PICTURE_TARGET = 121
    I_SAP_RADIOBUTTON_TARGET = 122
    I_SAP_SCREEN_TARGET = 123
    I_SAP_SCROLLBAR_TARGET = 124
    I_SAP_SCROLLCONTAINER_TARGET = 125
    I_SAP_SELECTOR_CTRL_SCRIPTING = 126
    I_SAP_SESSION_EVENTS = 127
    I_SAP_SESSION_EVENTS_ADAPTER = 128
    I_SAP_SESSION_EVENTS_ACTIVATEDEVENT = 129
    I_SAP_SESSION_EVENTS_AUTOMATIONFCODEEVENT = 130
    I_SAP_SESSION_EVENTS_CHANGEEVENT = 131
    I_SAP_SESSION_EVENTS_CONTEXTMENUEVENT = 132
    I_SAP_SESSION_EVENTS_DESTROYEVENT = 133
    I_SAP_SESSION_EVENTS_ENDREQUESTEVENT = 134
    I_SAP_SESSION_EVENTS_ERROREVENT = 135
    I_SAP_SESSION_EVENTS_HITEVENT = 136
    I_SAP_SESSION_EVENTS_STARTREQUESTEVENT = 137
    I_SAP_SESSION_INFO_TARGET = 138
    I_SAP_SESSION_TARGET = 139
    I_SAP_SHELL = 140
    I_SAP_SIMPLECONTAINER_TARGET = 141
    I_SAP_SPLIT_CTRL_SCRIPTING = 142
    I_SAP_STAGE_CTRL_SCRIPTING = 143
    I_SAP_STATUSBAR_TARGET = 144
    I_SAP_TABBED_PANE = 145
    I_SAP_TABLECOLUMN_TARGET = 146
    I_SAP_TABLECONTROL_TARGET = 147
    I_SAP_TABROW_TARGET = 148
    I_SAP_TAB_TARGET = 149
    I_SAP_TEXTEDIT_TARGET = 150
    I_SAP_TEXTFIELD_TARGET = 151
    I_SAP_TITLEBAR_TARGET = 152
    I_SAP_TOOLBARCONTROL_TARGET = 153
    I_SAP_TOOLBAR_CTRL_SCRIPTING = 154
    I_SAP_TOOLBAR_TARGET = 155
    I_SAP_TREE_TARGET = 156
    I_SAP_UTILS = 157
    I_SAP_VCONTAINER_TARGET = 158
    I_SAP_WINDOW_TARGET = 159
    I_TABLETREE_CONTROL_SCRIPTING = 160
    I_TEXTEDIT_CTRL_SCRIPTING = 161
    I_WEBVIEWER_2d_SCRIPTING = 162
    I_WEBVIEWER_3d_SCRIPTING = 163
    ''' <summary>
    ''' E_SapGenericEnum_TARGET is the only E_ name and sits alone at 164, between the I_ block and
    ''' the underscore-prefixed names.
    ''' </summary>
    E_SapGenericEnum_TARGET = 164
    ''' <summary>
    ''' Names that begin with an underscore are legal in VB because a letter follows it. These names
    ''' fill 165 up to the last value, 178.
    ''' </summary>
    _Dsapfewse = 165
    _DsapfewseEvents = 166
    _DsapfewseEventsAdapter = 167
    _DsapfewseEvents_CreateSessionEvent = 168
    _DsapfewseEvents_DestroySessionEvent = 169
    _DsapfewseEvents_ErrorEvent = 170
    _DsapfewseEvents_IgnoreSessionEvent = 171
    _IControlScriptingEvents = 172
    _IControlScriptingEventsAdapter = 173
    _IControlScriptingEvents_ChangeEvent = 174
    _IWebViewer2DScriptingEvents = 175
    _IWebViewer2DScriptingEventsAdapter = 176
    _IWebviewer3DScriptingEvents = 177
    _IWebviewer3DScriptingEventsAdapter = 178
End Enum

''' <summary>
''' Listener selectors use 1 to add and 2 to remove, the same numbers as the GuiCtrl enums below.
''' </summary>
Enum GuiApplicationEnum
    ADD_dsapfewseeventslistener_exec = 1
    REMOVE_dsapfewseeventslistener_exec = 2
End Enum

Enum GuiComponentEnum
    ''' <summary>
    ''' Only 2 is named here, which matches the remove selector in GuiApplicationEnum. VB still lets
    ''' 1, or any other Integer, convert to this type without error; it simply matches no member.
    ''' </summary>
    REMOVE_listener_exec = 2
End Enum

' The listener selectors of the GuiCtrl… handlers, as callGuiCtrlToolbar and callGuiCtrlTree
' number them.
Enum GuiCtrlBarChartEnum
    ''' <summary>
    ''' All fourteen GuiCtrl enums give ADD the value 1 and REMOVE the value 2. Changing a number in
    ''' one of them breaks the match with the others and with GuiApplicationEnum.
    ''' </summary>
    ADD_icontrolscriptingeventslistener_exec = 1
    REMOVE_icontrolscriptingeventslistener_exec = 2
End Enum

Enum GuiCtrlCalendarEnum
    ADD_icontrolscriptingeventslistener_exec = 1
    REMOVE_icontrolscriptingeventslistener_exec = 2
End Enum

Enum GuiCtrlChartEnum
    ADD_icontrolscriptingeventslistener_exec = 1
    REMOVE_icontrolscriptingeventslistener_exec = 2
End Enum

Enum GuiCtrlChartAdapterEnum
    ADD_icontrolscriptingeventslistener_exec = 1
    REMOVE_icontrolscriptingeventslistener_exec = 2
End Enum

Enum GuiCtrlColorSelectorEnum
    ADD_icontrolscriptingeventslistener_exec = 1
    REMOVE_icontrolscriptingeventslistener_exec = 2
End Enum

Enum GuiCtrlGridViewEnum
    ADD_icontrolscriptingeventslistener_exec = 1
    REMOVE_icontrolscriptingeventslistener_exec = 2
End Enum

Enum GuiCtrlHTMLViewerEnum
    ADD_icontrolscriptingeventslistener_exec = 1
    REMOVE_icontrolscriptingeventslistener_exec = 2
End Enum

Enum GuiCtrlMapEngineEnum
    ADD_icontrolscriptingeventslistener_exec = 1
    REMOVE_icontrolscriptingeventslistener_exec = 2
End Enum

Enum GuiCtrlNetPlanEnum
    ADD_icontrolscriptingeventslistener_exec = 1
    REMOVE_icontrolscriptingeventslistener_exec = 2
End Enum

Enum GuiCtrlOfficeIntegrationEnum
    ADD_icontrolscriptingeventslistener_exec = 1
    REMOVE_icontrolscriptingeventslistener_exec = 2
End Enum

Enum GuiCtrlPictureEnum
    ADD_icontrolscriptingeventslistener_exec = 1
    REMOVE_icontrolscriptingeventslistener_exec = 2
End Enum

Enum GuiCtrlSplitterEnum
    ADD_icontrolscriptingeventslistener_exec = 1
    REMOVE_icontrolscriptingeventslistener_exec = 2
End Enum

Enum GuiCtrlStagingAreaEnum
    ADD_icontrolscriptingeventslistener_exec = 1
    REMOVE_icontrolscriptingeventslistener_exec = 2
End Enum

Enum GuiCtrlTextEditEnum
    ADD_icontrolscriptingeventslistener_exec = 1
    REMOVE_icontrolscriptingeventslistener_exec = 2
End Enum

' callISapTitleBarTarget reads these three in one Select, so they share one numbering.
Enum iSapTitleBarTargetFunctions
    ''' <summary>
    ''' SetFocus at 1 through DumpState_Title at 4 line up with cases 1 to 4 of callISapBoxTarget.
    ''' After that the numbers part ways, because the finders take 5 to 10 where callISapBoxTarget
    ''' reads Name at 5.
    ''' </summary>
    SetFocus = 1
    Visualize = 2
    ''' <summary>
    ''' Visualize at 2 and Visualize_2 at 3 take the same slots as the two-argument and flag-only
    ''' Visualize cases in callISapBoxTarget.
    ''' </summary>
    Visualize_2 = 3
    DumpState_Title = 4
    ''' <summary>
    ''' FindById_Title uses two numbers, 5 and 6, while each of the other finders uses one.
    ''' </summary>
    FindById_Title = 5
    FindById_Title_2 = 6
    FindByName_Title = 7
    FindByNameEx_Title = 8
    FindAllByName_Title = 9
    FindAllByNameEx_Title = 10
End Enum

Enum iSapTitleBarTargetProperties
    ''' <summary>
    ''' Properties start at 11, one past FindAllByNameEx_Title, so no property number collides with
    ''' a function. Adding a function would push every property and Children_Title up by one.
    ''' </summary>
    Name_Title = 11
    ''' <summary>
    ''' Name_Title and Name_Title_2 sit on consecutive numbers. callISapBoxTarget uses the same
    ''' layout, reading Name at 5 and writing it at 6.
    ''' </summary>
    Name_Title_2 = 12
    Type_Title = 13
    Type_Title_2 = 14
    TypeAsNumber_Title = 15
    TypeAsNumber_Title_2 = 16
    ContainerType_Title = 17
    ContainerType_Title_2 = 18
    Id_Title = 19
    Id_Title_2 = 20
    ''' <summary>
    ''' Parent_Title has no _2 partner, just as Parent in callISapBoxTarget is only read. From here
    ''' each pair starts on an even number instead of an odd one.
    ''' </summary>
    Parent_Title = 21
    Text_Title = 22
    Text_Title_2 = 23
    Width_Title = 24
    Width_Title_2 = 25
    Height_Title = 26
    Height_Title_2 = 27
    ScreenLeft_Title = 28
    ScreenLeft_Title_2 = 29
    ScreenTop_Title = 30
    ScreenTop_Title_2 = 31
    Tooltip_Title = 32
    Tooltip_Title_2 = 33
    Changeable_Title = 34
    Changeable_Title_2 = 35
    Modified_Title = 36
    Modified_Title_2 = 37
    IconName_Title = 38
    IconName_Title_2 = 39
    AccTooltip_Title = 40
    AccTooltip_Title_2 = 41
    ''' <summary>
    ''' AccLabelCollection_Title is another single number, so AccText_Title lands back on an odd
    ''' value, 43.
    ''' </summary>
    AccLabelCollection_Title = 42
    AccText_Title = 43
    AccText_Title_2 = 44
    AccTextOnRequest_Title = 45
    AccTextOnRequest_Title_2 = 46
    ''' <summary>
    ''' ParentFrame_Title at 47 is the last property, and Children_Title takes the next number in
    ''' its own enum.
    ''' </summary>
    ParentFrame_Title = 47
End Enum

Enum iSapTitleBarTargetChildren
    ''' <summary>
    ''' Children_Title is the only member of its enum and the highest value of the three. It has to
    ''' stay above 47 so the shared numbering never overlaps.
    ''' </summary>
    Children_Title = 48
End Enum
