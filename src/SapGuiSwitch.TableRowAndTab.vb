Partial Module SapGuiSwitch

    ''' <summary>
    ''' Handles one row-level command. Element 1 of the array holds the command number, element 2
    ''' the handle passed to GetObject, and elements 3 onward the arguments. Element 0 is not read
    ''' here. Members are looked up on whatever GetObject returns, so a member the object lacks
    ''' fails only when that command arrives.
    ''' </summary>
    Public Function callISapTableRowTarget(ByVal inputValues() As String) As String
        ' CInt accepts any numeric text and rounds halves to the even integer, so "2.5" selects
        ' case 2 and "3.5" selects case 4. Non-numeric text throws InvalidCastException before any
        ' object is touched. The case numbers are the protocol itself, so renumbering or reusing
        ' one changes what every existing client's commands do.
        Select Case CInt(inputValues(1))
            '###################### ISapTableRow
            Case (1)
                '---------------------- Property ----------------------
                'Overloaded Item property
                '[Getter]  Returns string containing cell value for given column name
                '[Setter]  Selects the given column on table row
                'Return Value: Property Value
                '--------------------------------------------------
                '[Getter] Create command string
                'objectID = #Item
                'strProperty = Item
                'CREATE COMMAND:   #Item    "Item"  "_[_next_index_]"
                Return PutObject(GetObject(inputValues(2)).Item(ValueOf(inputValues(3))))
            ' Cases 1 and 2 differ in the member called and in how the argument is converted. Item
            ' receives ValueOf of element 3, while ElementAt receives CInt of it, so "3" and "3.0"
            ' both reach ElementAt as 3.
            Case (2)
                '---------------------- Property ----------------------
                'Overloaded Item property
                '[Getter]  Returns string containing cell value for given column name
                '[Setter]  Selects the given column on table row
                'Return Value: Property Value
                '--------------------------------------------------
                '[Getter} Create command string
                'objectID = #ElementAt
                'strProperty = Item
                'CREATE COMMAND:   #ElementAt    "Item"  "_[_next_index_]"
                Return PutObject(GetObject(inputValues(2)).ElementAt(CInt(inputValues(3))))
            ' Cases 3 and 4 share a member name but not a reply. Case 3 wraps the result with
            ' PutObject, while case 4 discards it.
            Case (3)
                '---------------------- Method ----------------------
                'Overloaded NewEnum method
                'For-each iteration through list of open sessions
                'Return Value: GuiCollection
                'Create command string
                '   "#NewEnum"  "NewEnum"  ""
                Return PutObject(GetObject(inputValues(2)).NewEnum)
            Case (4)
                '---------------------- Method ----------------------
                'Overloaded NewEnum method
                'For-each iteration through list of open sessions
                'Return Value: GuiCollection
                'Create command string
                '   "#NewEnum"  "NewEnum"  "data"  "_[_next_index_]"
                GetObject(inputValues(2)).NewEnum = ValueOf(inputValues(3))
                ' Whatever NewEnum returned is dropped, so this reply is "0" in every case. A
                ' client that needs the collection must send case 3 instead.
                Return "0"
            ' From here to case 14 a property's getter and setter sit on adjacent numbers, with
            ' the getter on the odd one (5 reads Count, 6 writes it). Getters reply with CStr of
            ' the value, so a count of 12 comes back as "12".
            Case (5)
                '---------------------- Property ----------------------
                'Overloaded Count property
                '[Getter]  Returns Number of rows in the table
                '[Setter]  Changes the number of rows in the table
                'Return Value: Property Value
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).Count)
            ' Setters reply "0" once the call returns. An exception from the conversion or the
            ' call propagates instead, so "0" only means nothing threw.
            Case (6)
                '---------------------- Property ----------------------
                'Overloaded Count property
                '[Getter]  Returns Number of rows in the table
                '[Setter]  Changes the number of rows in the table
                'Return Value: Property Value
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#Count"  "Count"  "_[count]"
                GetObject(inputValues(2)).Count = CInt(inputValues(3))
                Return "0"
            Case (7)
                '---------------------- Property ----------------------
                'Overloaded Length property
                '[Getter]  Length of string to write
                '[Setter]  Change length of string to write
                'Return Value: Property Value
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).Length)
            ' CInt runs before the object is called, so text such as "abc" throws
            ' InvalidCastException and leaves the length unchanged.
            Case (8)
                '---------------------- Property ----------------------
                'Overloaded Length property
                '[Getter]  Length of string to write
                '[Setter]  Change length of string to write
                'Return Value: Property Value
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#Length"  "Length"  "_[length]"
                GetObject(inputValues(2)).Length = CInt(inputValues(3))
                Return "0"
            Case (9)
                '---------------------- Property ----------------------
                'Overloaded Type property
                '[Getter]  Element type as string
                '[Setter]  Change Element type of the container
                'Return Value: Property Value
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).Type)
            ' Unlike the other setters in this table, the argument reaches Type as the unconverted
            ' text of element 3.
            Case (10)
                '---------------------- Property ----------------------
                'Overloaded Type property
                '[Getter]  Element type as string
                '[Setter]  Change Element type of the container
                'Return Value: Property Value
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#Type" "Type"  "_[type_as_number]"
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case (11)
                '---------------------- Property ----------------------
                'Overloaded TypeAsNumber property
                '[Getter]  Element type as Number
                '[Setter]  Change Element type of the container
                'Return Value: Property Value
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).TypeAsNumber)
            ' Needs a numeric argument; the rounding rule of CInt applies, so "4.5" is sent as 4.
            Case (12)
                '---------------------- Property ----------------------
                'Overloaded TypeAsNumber property
                '[Getter]  Element type as Number
                '[Setter]  Change Element type of the container
                'Return Value: Property Value
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#TypeAsNumber" "TypeAsNumber"  "_[typeAsNumber]"
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            ' CStr of a Boolean gives "True" or "False", so a client comparing this reply must
            ' expect those words, not "1" or "0".
            Case (13)
                '---------------------- Property ----------------------
                'Overloaded Selected property
                '[Getter]  Determines whether row is selected
                '[Setter]  Selects or deselects row
                'Return Value: Property Value
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).Selected)
            ' CBool accepts "True" or "False" in any letter case and also numeric text, where "0"
            ' gives False and any other number, for example "2", gives True. Any other text throws
            ' InvalidCastException.
            Case (14)
                '---------------------- Property ----------------------
                'Overloaded Selected property
                '[Getter]  Determines whether row is selected
                '[Setter]  Selects or deselects row
                'Return Value: Property Value
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#Selected"  "Selected"  "_[is_selected]"
                GetObject(inputValues(2)).Selected = CBool(inputValues(3))
                Return "0"
        End Select
        ' Reached only when the command number matches no case. It returns the same "0" as a
        ' completed setter, so an unknown command cannot be told apart from a successful one.
        Return "0"
    End Function

    ''' <summary>
    ''' Handles commands for tabs and other screen elements, with the same array layout as
    ''' callISapTableRowTarget. The numbers here form a separate table, so case 1 means SetFocus
    ''' here but Item in the row table.
    ''' </summary>
    Public Function callISapTabTarget(ByVal inputValues() As String) As String
        ' Same CInt rules as the row table; the number selects only from the cases below.
        Select Case CInt(inputValues(1))
            '###################### ISapTab, ISapTableRow
            Case (1)
                '---------------------- Method ----------------------
                'Overloaded SetFocus method
                'Sets keyboard focus to the control
                'Return Value: (None)
                'Create command string
                '   "#SetFocus"  "SetFocus"
                GetObject(inputValues(2)).SetFocus()
                Return "0"
            ' Cases 2 and 3 both call Visualize. Case 2 also passes ValueOf of element 4, so it
            ' needs an array of at least five elements or it throws IndexOutOfRangeException. Both
            ' reply with CStr of the returned value.
            Case (2)
                '---------------------- Method ----------------------
                'Overloaded Visualize method
                'Visualizes GuiComponent (Scroll to given control and set focus on it). The effect of this method is analogous to the effect a <Tab> will have.
                'Return Value: Boolean
                'Create command string
                '   "#Visualize"  "Visualize"  "_[visualize_as_boolean]"  "data"  "_[_next_index_]"
                Return CStr(GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4))))
            Case (3)
                '---------------------- Method ----------------------
                'Overloaded Visualize method
                'Visualizes GuiComponent (Scroll to given control and set focus on it). The effect of this method is analogous to the effect a <Tab> will have.
                'Return Value: Boolean
                'Create command string
                '   "#Visualize"  "Visualize"  "_[visualize_as_boolean]"
                Return CStr(GetObject(inputValues(2)).Visualize(CBool(inputValues(3))))
            ' Case 4 needs element 4 and passes it through ValueOf, while case 5 reads only
            ' element 3. Whatever FindById returns goes to PutObject unchecked, so the reply for a
            ' child that was not found is whatever PutObject makes of that result.
            Case (4)
                '---------------------- Method ----------------------
                'Overloaded FindById method
                'Locates screen element which is a child of the current element and has the given ID. If no ID is specified, the current element is returned.
                'Consequently this method is used alternatively as a getter (with ID specified, for any screen child).
                'Return Value: GuiComponent (or null when object is not found)
                'Create command string
                '   "#FindById"  "FindById"  "_[child_id]"  "data"  "_[_next_index_]"
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))
            Case (5)
                '---------------------- Method ----------------------
                'Overloaded FindById method
                'Locates screen element which is a child of the current element and has the given ID. If no ID is specified, the current element is returned.
                'Consequently this method is used alternatively as a getter (with ID specified, for any screen child).
                'Return Value: GuiComponent (or null when object is not found)
                'Create command string
                '   "#FindById"  "FindById"  "_[child_id]"
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))
            ' Both arguments are passed as text unchanged, and only elements 3 and 4 are read.
            Case (6)
                '---------------------- Method ----------------------
                'Overloaded FindByName method
                'Locates screen element with given name which is a child of the current element (max. depth is 8). If no name is specified, the current element is returned.
                'This method return the

                'Consequently this method is used alternatively as a getter (with name specified, for any screen child).
                'Return Value: GuiComponent (or null when object is not found, when there is too much uncertainty or when the name is ambiguous)
                'Create command string
                '   "#FindByName"  "FindByName"  "_[child_name]"  "_[child_type]"
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))
            ' Unlike case 6, the second argument goes through CInt, so it must be numeric text.
            ' The command string above lists further tokens, but only elements 3 and 4 are read.
            Case (7)
                '---------------------- Method ----------------------
                'Overloaded FindByNameEx method
                'Locates screen element with given name which is a child of the current element (max. depth is 254). If no name is specified, the current element is returned.
                'This method return the

                'Consequently this method is used alternatively as a getter (with name specified, for any screen child).
                'Return Value: GuiComponent (or null when object is not found, when there is too much uncertainty or when the name is ambiguous)
                'Create command string
                '   "#FindByNameEx"  "FindByNameEx"  "_[child_name]"  "_[child_type]"  "data"  "_[_next_index_]"
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))
            ' Reads only elements 3 and 4, both as text; the "data" and next-index tokens in the
            ' command string are not used by this case.
            Case (8)
                '---------------------- Method ----------------------
                'Overloaded FindAllByName method
                'Locates all screen elements neither children of the current specified name which are one level below the current screen. If no name is specified all contro
                'This method is intended for finding all screen element with a loose name - like ending with 'field' or starting with 'label'.

                'Return Value: GuiComponentCollection (or null when object is not found)
                'Create command string
                '   "#FindAllByName"  "FindAllByName"  "_[search_name]"  "_[search_type]"  "data"  "_[_next_index_]"
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))
            ' As in case 7, the second argument goes through CInt and must be numeric, while case
            ' 8 passes the same position as text.
            Case (9)
                '---------------------- Method ----------------------
                'Overloaded FindAllByNameEx method
                'Locates all screen elements neither children of the current specified name which are up to 100 levels below the current screen. If no name is specified all
                'This method is intended for finding all screen element with a loose name - like ending with 'field' or starting with 'label'.

                'Return Value: GuiComponentCollection (or null when object is not found)
                'Create command string
                '   "#FindAllByNameEx"  "FindAllByNameEx"  "_[search_name]"  "_[search_type]"  "data"  "_[_next_index_]"
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))
            ' Cases 10 and 11 return nothing from the object; the reply "0" only confirms that the
            ' call did not throw.
            Case (10)
                '---------------------- Method ----------------------
                'Overloaded Select method
                'Deselects all tab strips within the same same, regardless of whether they are subscreens or not (subtab strips or main tab strips) and selects this.
                'GuiTab control, as well as the main tab strip to which it belongs.

                'Return Value: (None)
                'Create command string
                '   "#Select"  "Select"
                GetObject(inputValues(2)).Select()
                Return "0"
            Case (11)
                '---------------------- Method ----------------------
                'Overloaded ScrollToLeft method
                'Scrolls to the outmost left position in the tabstrip(unsupported operation on non-tab objects).
                'The method has no visible effect if the tabstrip does not have horizontal scrolling, i.e. if the focus is already inside the last tab in the list of tabs th
                'completely visible.

                'Return Value: (None)
                'Create command string
                '   "#ScrollToLeft"  "ScrollToLeft"
                GetObject(inputValues(2)).ScrollToLeft()
                Return "0"
            Case (12)
                '---------------------- Property ----------------------
                'Overloaded Name property
                '[Getter]  Name of control
                '[Setter]  Name of control
                'Return Value: Property Value
                'Name may vary when session is resourced
                'Name is case-independent
                'A control can change the name over its life-time
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).Name)
            ' The new name is passed as the raw text of element 3, with no conversion.
            Case (13)
                '---------------------- Property ----------------------
                'Overloaded Name property
                '[Getter]  Name of control
                '[Setter]  Name of control
                'Return Value: Property Value
                'Name may vary when session is resourced
                'Name is case-independent
                'A control can change the name over its life-time
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#Name"  "Name"  "_[control_name]"
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case (14)
                '---------------------- Property ----------------------
                'Overloaded Type property
                '[Getter]  Element type (ccp. "GuiComponent" object )
                '[Setter]  Element type (ccp. "GuiComponent" object )
                'Return Value: Property Value
                'Read-only change
                'The type identifies GuiComponent objects sufficiently
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).Type)
            ' The row table has its own Type pair at 9 and 10; the same property uses different
            ' numbers in each table.
            Case (15)
                '---------------------- Property ----------------------
                'Overloaded Type property
                '[Getter]  Element type (ccp. "GuiComponent" object )
                '[Setter]  Element type (ccp. "GuiComponent" object )
                'Return Value: Property Value
                'Read-only change
                'The type identifies GuiComponent objects sufficiently
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#Type"  "Type"  "_[element_type]"
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case (16)
                '---------------------- Property ----------------------
                'Overloaded TypeAsNumber property
                '[Getter]  Element type as number
                '[Setter]  Element type as number
                'Return Value: Property Value
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).TypeAsNumber)
            ' Needs numeric text, since CInt runs first; "abc" throws before the object is called.
            Case (17)
                '---------------------- Property ----------------------
                'Overloaded TypeAsNumber property
                '[Getter]  Element type as number
                '[Setter]  Element type as number
                'Return Value: Property Value
                '[Setter] Create command string
                '   "#TypeAsNumber"  "TypeAsNumber"  "_[element_type]"
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case (18)
                '---------------------- Property ----------------------
                'Overloaded ContainerType property
                '[Getter]  Indicates whether the element is a container
                '[Setter]  Indicates whether the element is a container
                'Return Value: Property Value
                'Read-only change
                'A container is an element which typically contains other elements (e.g. table or menubar)

                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).ContainerType)
            ' Same CBool rules as the row table's Selected setter: "0" gives False and any other
            ' number gives True.
            Case (19)
                '---------------------- Property ----------------------
                'Overloaded ContainerType property
                '[Getter]  Indicates whether the element is a container
                '[Setter]  Indicates whether the element is a container
                'Return Value: Property Value
                'Read-only change
                'A container is an element which typically contains other elements (e.g. table or menubar)

                '--------------------------------------------------
                '[Setter] Create command string
                '   "#ContainerType"  "ContainerType"  "_[is_container]"
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case (20)
                '---------------------- Property ----------------------
                'Overloaded Id property
                '[Getter]  Screen position independent identifier
                '[Setter]  Screen position independent identifier
                'Return Value: Property Value
                'The ID is determined by the 'path' (ancestors) to the genuine (screen represented) GuiComponent and its name or index:

                'Examples for button IDs:

                '   /app/con[0]/ses[0]/wnd[0]/tbar[1]/btn[7]
                '   /app/con[0]/ses[0]/wnd[0]/tbar[0]/btn[OK]
                '   /app/con[0]/ses[0]/wnd[0]/tbar[0]/btn[~Yes]//application object
                '   /app/con[0]/ses[0]/wnd[0]                  //main window of first open session
                '   /app/con[0]/ses[0]/wnd[0]/usr              //screen area of main window
                '   /app/con[0]/ses[0]/wnd[1]
                'MITA restrictions:
                'For GuiSession objects the ID is equal to the "implicit" index parameter. An absolute ID must include this parameter, e.g.
                'ses[1] is not allowed, but
                'con[0]/ses[1] is OK.
                'Script controls:
                'To avoid identity problems, applications must not block MITA from using context menus or system menus. Identification is based on interaction sequences, no
                've
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).Id)
            Case (21)
                '---------------------- Property ----------------------
                'Overloaded Id property
                '[Getter]  Screen position independent identifier
                '[Setter]  Screen position independent identifier
                'Return Value: Property Value
                'The ID is determined by the 'path' (ancestors) to the genuine (screen represented) GuiComponent and its name or index:

                'Examples for button IDs:

                '   /app/con[0]/ses[0]/wnd[0]/tbar[1]/btn[7]
                '   /app/con[0]/ses[0]/wnd[0]/tbar[0]/btn[OK]
                '   /app/con[0]/ses[0]/wnd[0]/tbar[0]/btn[~Yes]//application object
                '   /app/con[0]/ses[0]/wnd[0]                  //main window of first open session
                '   /app/con[0]/ses[0]/wnd[0]/usr              //screen area of main window
                '   /app/con[0]/ses[0]/wnd[1]
                'MITA restrictions:
                'For GuiSession objects the ID is equal to the "implicit" index parameter. An absolute ID must include this parameter, e.g.
                'ses[1] is not allowed, but
                'con[0]/ses[1] is OK.
                'Script controls:
                'To avoid identity problems, applications must not block MITA from using context menus or system menus. Identification is based on interaction sequences, no
                've
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#Id"  "Id"  "_[control_id]"
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            ' Parent has no setter case, so the getter and setter pairing shifts here. From case
            ' 23 on getters take the odd numbers, and cases 43, 48 and 49 are lone getters as
            ' well. Parent, AccLabelCollection, ParentFrame and Children reply through PutObject
            ' with an object handle rather than a text value.
            Case (22)
                '---------------------- Property ----------------------
                'Overloaded Parent property
                '[Getter]  Returns parent of current control
                '[Setter]  Returns parent of current control
                'Return Value: Property Value

                '--------------------------------------------------
                '[Getter] Return value
                Return PutObject(GetObject(inputValues(2)).Parent)
            Case (23)
                '---------------------- Property ----------------------
                'Overloaded Text property
                '[Getter]  Display text of the element (if one exists)
                '[Setter]  Display text of the element (if one exists)
                'Return Value: Property Value
                'A display text is normally returned for Screen elements like GuiButton, GuiCheckBox, etc.
                'For some other elements like GuiToolBar no visible or invisible text is returned that's why no text can be stored
                'For elements like GuiField the current value is returned as a string value. If the s
                ' set as a value for that element
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).Text)
            Case (24)
                '---------------------- Property ----------------------
                'Overloaded Text property
                '[Getter]  Display text of the element (if one exists)
                '[Setter]  Display text of the element (if one exists)
                'Return Value: Property Value
                'A display text is normally returned for Screen elements like GuiButton, GuiCheckBox, etc.
                'For some other elements like GuiToolBar no visible or invisible text is returned that's why no text can be stored
                'For elements like GuiField the current value is returned as a string value. If the s
                ' set as a value for that element
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#Text"  "Text"  "_[text]"
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case (25)
                '---------------------- Property ----------------------
                'Overloaded Width property
                '[Getter]  Gets the screen width of the element
                '[Setter]  Sets the screen width of the element
                'Return Value: Property Value
                'Width in this case means the number of characters (columns) also known as the number of display text characters.
                'Elements which has a fixed width per character may set their width or ask for the
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).Width)
            ' Width, Height, ScreenLeft and ScreenTop setters all convert with CInt, so a
            ' fractional argument is rounded (a width of "7.5" becomes 8) and non-numeric text
            ' throws before the call.
            Case (26)
                '---------------------- Property ----------------------
                'Overloaded Width property
                '[Getter]  Gets the screen width of the element
                '[Setter]  Sets the screen width of the element
                'Return Value: Property Value
                'Width in this case means the number of characters (columns) also known as the number of display text characters.
                'Elements which has a fixed width per character may set their width or ask for the
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#Width"  "Width"  "_[width]"
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"
            Case (27)
                '---------------------- Property ----------------------
                'Overloaded Height property
                '[Getter]  Gets the screen height of the element
                '[Setter]  Sets the screen height of the element
                'Return Value: Property Value
                'Height in this case means the number of lines in a multiline field or table.
                'The property can be set for elements which changes their height for the number of line
                'On read-only elements the height reflects the amount of text or visual lines
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).Height)
            Case (28)
                '---------------------- Property ----------------------
                'Overloaded Height property
                '[Getter]  Gets the screen height of the element
                '[Setter]  Sets the screen height of the element
                'Return Value: Property Value
                'Height in this case means the number of lines in a multiline field or table.
                'The property can be set for elements which changes their height for the number of line
                'On read-only elements the height reflects the amount of text or visual lines
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#Height"  "Height"  "_[height]"
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"
            Case (29)
                '---------------------- Property ----------------------
                'Overloaded ScreenLeft property
                '[Getter]  Returns the leftmost column of this element on the screen (left-most column = 0).
                '[Setter]  Returns the leftmost column of this element on the screen (left-most column = 0).
                'Return Value: Property Value
                'This property specifies the position of a screen element in terms of screen columns (not in terms of pixels).
                'When calling this property on a GuiFrameWindow, this property returns the leftmost screen column of the GuiFrameWindow area including the shadow (not the
                ').
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).ScreenLeft)
            Case (30)
                '---------------------- Property ----------------------
                'Overloaded ScreenLeft property
                '[Getter]  Returns the leftmost column of this element on the screen (left-most column = 0).
                '[Setter]  Returns the leftmost column of this element on the screen (left-most column = 0).
                'Return Value: Property Value
                'This property specifies the position of a screen element in terms of screen columns (not in terms of pixels).
                'When calling this property on a GuiFrameWindow, this property returns the leftmost screen column of the GuiFrameWindow area including the shadow (not the
                ').
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#ScreenLeft"  "ScreenLeft"  "_[screen_left]"
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"
            Case (31)
                '---------------------- Property ----------------------
                'Overloaded ScreenTop property
                '[Getter]  Returns the uppermost row of this element on the screen (top-most row = 0).
                '[Setter]  Returns the uppermost row of this element on the screen (top-most row = 0).
                'Return Value: Property Value
                'This property specifies the position of a screen element in terms of screen rows (not in terms of pixels).
                'When calling this property on a GuiFrameWindow, this property returns the uppermost screen row of the GuiFrameWindow area including the shadow (not the cli
                ').
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).ScreenTop)
            Case (32)
                '---------------------- Property ----------------------
                'Overloaded ScreenTop property
                '[Getter]  Returns the uppermost row of this element on the screen (top-most row = 0).
                '[Setter]  Returns the uppermost row of this element on the screen (top-most row = 0).
                'Return Value: Property Value
                'This property specifies the position of a screen element in terms of screen rows (not in terms of pixels).
                'When calling this property on a GuiFrameWindow, this property returns the uppermost screen row of the GuiFrameWindow area including the shadow (not the cli
                ').
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#ScreenTop"  "ScreenTop"  "_[screen_top]"
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"
            Case (33)
                '---------------------- Property ----------------------
                'Overloaded Tooltip property
                '[Getter]  Contains the context menu specific tooltip for this control
                '[Setter]  Contains the context menu specific tooltip for this control
                'Return Value: Property Value
                'Not every screen element has a tool tip, e.g. the RADio buttons of a radio button group.
                'Tooltips are used mostly when context menus are used.
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).Tooltip)
            Case (34)
                '---------------------- Property ----------------------
                'Overloaded Tooltip property
                '[Getter]  Contains the context menu specific tooltip for this control
                '[Setter]  Contains the context menu specific tooltip for this control
                'Return Value: Property Value
                'Not every screen element has a tool tip, e.g. the RADio buttons of a radio button group.
                'Tooltips are used mostly when context menus are used.
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#Tooltip"  "Tooltip"  "_[tooltip]"
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case (35)
                '---------------------- Property ----------------------
                'Overloaded Changeable property
                '[Getter]  Determines whether a control can be changed
                '[Setter]  Determines whether a control can be changed
                'Return Value: Property Value
                'Some controls can only be changed when other controls are set to specific values so personalized programming will be ne
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).Changeable)
            ' Changeable and Modified setters use CBool, with the same accepted texts as case 19.
            Case (36)
                '---------------------- Property ----------------------
                'Overloaded Changeable property
                '[Getter]  Determines whether a control can be changed
                '[Setter]  Determines whether a control can be changed
                'Return Value: Property Value
                'Some controls can only be changed when other controls are set to specific values so personalized programming will be ne
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#Changeable"  "Changeable"  "_[is_changeable]"
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case (37)
                '---------------------- Property ----------------------
                'Overloaded Modified property
                '[Getter]  Determines whether a control has been modified by the user
                '[Setter]  Determines whether a control has been modified by the user
                'Return Value: Property Value
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).Modified)
            Case (38)
                '---------------------- Property ----------------------
                'Overloaded Modified property
                '[Getter]  Determines whether a control has been modified by the user
                '[Setter]  Determines whether a control has been modified by the user
                'Return Value: Property Value
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#Modified"  "Modified"  "_[is_modified]"
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"
            Case (39)
                '---------------------- Property ----------------------
                'Overloaded IconName property
                '[Getter]  Name of the GUI Icon (ccp. GuiButton.IconName)
                '[Setter]  Name of the GUI Icon (ccp. GuiButton.IconName)
                'Return Value: Property Value
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).IconName)
            Case (40)
                '---------------------- Property ----------------------
                'Overloaded IconName property
                '[Getter]  Name of the GUI Icon (ccp. GuiButton.IconName)
                '[Setter]  Name of the GUI Icon (ccp. GuiButton.IconName)
                'Return Value: Property Value
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#IconName"  "IconName"  "_[icon_name]"
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case (41)
                '---------------------- Property ----------------------
                'Overloaded AccTooltip property
                '[Getter]  Accessibility Tooltip
                '[Setter]  Accessibility Tooltip
                'Return Value: Property Value
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).AccTooltip)
            Case (42)
                '---------------------- Property ----------------------
                'Overloaded AccTooltip property
                '[Getter]  Accessibility Tooltip
                '[Setter]  Accessibility Tooltip
                'Return Value: Property Value
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#AccTooltip"  "AccTooltip"  "_[acc_tooltip]"
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"
            ' A lone getter; its reply is a handle from PutObject, not the labels as text.
            Case (43)
                '---------------------- Property ----------------------
                'Overloaded AccLabelCollection property
                '[Getter]  Accessibility LabelCollection
                '[Setter]  Accessibility LabelCollection
                'Return Value: Property Value
                '--------------------------------------------------
                '[Getter] Return value
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection)
            Case (44)
                '---------------------- Property ----------------------
                'Overloaded AccText property
                '[Getter]  Accessibility Text
                '[Setter]  Accessibility Text
                'Return Value: Property Value
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).AccText)
            Case (45)
                '---------------------- Property ----------------------
                'Overloaded AccText property
                '[Getter]  Accessibility Text
                '[Setter]  Accessibility Text
                'Return Value: Property Value
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#AccText"  "AccText"  "_[acc_text]"
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"
            Case (46)
                '---------------------- Property ----------------------
                'Overloaded AccTextOnRequest property
                '[Getter]  Accessibility Text which is only readable by screen reader / accessibility tools
                '[Setter]  Accessibility Text which is only readable by screen reader / accessibility tools
                'Return Value: Property Value
                '--------------------------------------------------
                '[Getter] Return value
                Return CStr(GetObject(inputValues(2)).AccTextOnRequest)
            Case (47)
                '---------------------- Property ----------------------
                'Overloaded AccTextOnRequest property
                '[Getter]  Accessibility Text which is only readable by screen reader / accessibility tools
                '[Setter]  Accessibility Text which is only readable by screen reader / accessibility tools
                'Return Value: Property Value
                '--------------------------------------------------
                '[Setter] Create command string
                '   "#AccTextOnRequest"  "AccTextOnRequest"  "_[acc_text_on_request]"
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"
            Case (48)
                '---------------------- Property ----------------------
                'Overloaded ParentFrame property
                '[Getter]  Parent Frame Window
                '[Setter]  Parent Frame Window
                'Return Value: Property Value
                '--------------------------------------------------
                '[Getter] Return value
                Return PutObject(GetObject(inputValues(2)).ParentFrame)
            ' Returns a handle to the collection itself. The client must send further commands
            ' with that handle to read individual children.
            Case (49)
                '---------------------- Property ----------------------
                'Overloaded Children property
                '[Getter]  Returns a collection of child elements
                '[Setter]  Returns a collection of child elements
                'Return Value: Property Value
                'This property returns an iterable collection of childre
                'Order is not guaranteed between consecutive launch
                '--------------------------------------------------
                '[Getter] Return value
                Return PutObject(GetObject(inputValues(2)).Children)
        End Select
        ' Reached only for a command number with no case in this table, and it gives the same "0"
        ' a completed setter returns.
        Return "0"
    End Function

End Module
