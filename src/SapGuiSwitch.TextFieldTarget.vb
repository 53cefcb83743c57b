Partial Module SapGuiSwitch

    ''' <summary>
    ''' Dispatches one scripting call on a text field. inputValues(1) is the command number,
    ''' inputValues(2) identifies the target object for GetObject, and inputValues(3) and (4) carry
    ''' arguments when a command needs them. Element 0 is never read. Every command needs at least
    ''' three elements, and setters and the Visualize cases need more, or indexing throws.
    ''' </summary>
    Function callISapTextFieldTarget(ByVal inputValues() As String) As String
        ' CInt throws on text that isn't a number, so a bad command fails here rather than falling
        ' to the default "0". Numeric text is rounded, so "17.4" selects command 17.
        Select Case CInt(inputValues(1))
           ' The result of SetFocus is discarded and the caller always gets "0", so a failed focus
           ' looks the same as a successful one.
           Case 1 : GetObject(inputValues(2)).SetFocus() : Return "0"                                   'public bool(!)                  SetFocus();
           ' Object-valued results go through PutObject instead of being returned directly.
           ' Parent, AccLabelCollection, ParentFrame, LeftLabel and RightLabel follow the same
           ' rule.
           Case 2 : Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))               'public string(!)                DumpState(int depth);
           ' CBool accepts "True"/"False" or numeric text, where "0" is False and any other number
           ' is True. Any other text throws.
           Case 3 : Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4))) 'get object for visualizing GuiVComponent!!!
           Case 4 : Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))                  'get object for visualizing GuiVComponent!!!
           ' Getters return the property converted to a string, so booleans arrive as "True" or
           ' "False" and numbers as their digits.
           Case 5 : Return GetObject(inputValues(2)).Name                                               'public string                   Name {get; set;}
           ' Each setter applies inputValues(3) and then returns "0". For example, {"", "17", id,
           ' "hello"} passes "hello" to Text and returns "0". A getter that reads a zero or the
           ' text "0" returns the same string, so the caller must know which command it sent.
           Case 6 : GetObject(inputValues(2)).Name = inputValues(3) : Return "0"                         'public string                   Name {get; set;}
           Case 7 : Return GetObject(inputValues(2)).Type                                               'public string                   Type {get; set;}
           Case 8 : GetObject(inputValues(2)).Type = inputValues(3) : Return "0"                         'public string                   Type {get; set;}
           Case 9 : Return GetObject(inputValues(2)).TypeAsNumber                                       'public int                      TypeAsNumber {get; set;}
           ' Width, Height, ScreenLeft, ScreenTop, MaxLength, CaretPosition and TypeAsNumber
           ' convert their argument with CInt. A fraction is rounded, so "12.5" becomes 12.
           Case 10 : GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3)) : Return "0"          'public int                      TypeAsNumber {get; set;}
           Case 11 : Return GetObject(inputValues(2)).ContainerType                                     'public bool                     ContainerType {get; set;}
           Case 12 : GetObject(inputValues(2)).ContainerType = CBool(inputValues(3)) : Return "0"        'public bool                     ContainerType {get; set;}
           Case 13 : Return GetObject(inputValues(2)).Id                                                'public string                   Id {get; set;}
           Case 14 : GetObject(inputValues(2)).Id = inputValues(3) : Return "0"                          'public string                   Id {get; set;}
           Case 15 : Return PutObject(GetObject(inputValues(2)).Parent)                                 'public GuiComponent(?)          Parent {get; set;}
           Case 16 : Return GetObject(inputValues(2)).Text                                              'public string                   Text {get; set;}
           Case 17 : GetObject(inputValues(2)).Text = inputValues(3) : Return "0"                        'public string                   Text {get; set;}
           Case 18 : Return GetObject(inputValues(2)).Width                                             'public int                      Width {get; set;}
           Case 19 : GetObject(inputValues(2)).Width = CInt(inputValues(3)) : Return "0"                 'public int                      Width {get; set;}
           Case 20 : Return GetObject(inputValues(2)).Height                                            'public int                      Height {get; set;}
           Case 21 : GetObject(inputValues(2)).Height = CInt(inputValues(3)) : Return "0"                'public int                      Height {get; set;}
           Case 22 : Return GetObject(inputValues(2)).ScreenLeft                                        'public int                      ScreenLeft {get; set;}
           Case 23 : GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3)) : Return "0"            'public int                      ScreenLeft {get; set;}
           Case 24 : Return GetObject(inputValues(2)).ScreenTop                                         'public int                      ScreenTop {get; set;}
           Case 25 : GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3)) : Return "0"             'public int                      ScreenTop {get; set;}
           Case 26 : Return GetObject(inputValues(2)).Tooltip                                           'public string                   Tooltip {get; set;}
           Case 27 : GetObject(inputValues(2)).Tooltip = inputValues(3) : Return "0"                     'public string                   Tooltip {get; set;}
           Case 28 : Return GetObject(inputValues(2)).Changeable                                        'public bool                     Changeable {get; set;}
           Case 29 : GetObject(inputValues(2)).Changeable = CBool(inputValues(3)) : Return "0"           'public bool                     Changeable {get; set;}
           Case 30 : Return GetObject(inputValues(2)).Modified                                          'public bool                     Modified {get; set;}
           Case 31 : GetObject(inputValues(2)).Modified = CBool(inputValues(3)) : Return "0"             'public bool                     Modified {get; set;}
           Case 32 : Return GetObject(inputValues(2)).IconName                                          'public string                   IconName {get; set;}
           Case 33 : GetObject(inputValues(2)).IconName = inputValues(3) : Return "0"                    'public string                   IconName {get; set;}
           Case 34 : Return GetObject(inputValues(2)).AccTooltip                                        'public string                   AccTooltip {get; set;}
           Case 35 : GetObject(inputValues(2)).AccTooltip = inputValues(3) : Return "0"                  'public string                   AccTooltip {get; set;}
           Case 36 : Return PutObject(GetObject(inputValues(2)).AccLabelCollection)                     'public GuiCollection(?)         AccLabelCollection {get; set;}
           Case 37 : Return GetObject(inputValues(2)).AccText                                           'public string                   AccText {get; set;}
           Case 38 : GetObject(inputValues(2)).AccText = inputValues(3) : Return "0"                     'public string                   AccText {get; set;}
           Case 39 : Return GetObject(inputValues(2)).AccTextOnRequest                                  'public string                   AccTextOnRequest {get; set;}
           Case 40 : GetObject(inputValues(2)).AccTextOnRequest = inputValues(3) : Return "0"            'public string                   AccTextOnRequest {get; set;}
           Case 41 : Return PutObject(GetObject(inputValues(2)).ParentFrame)                            'public GuiVComponent(?)         ParentFrame {get; set;}
           Case 42 : Return PutObject(GetObject(inputValues(2)).LeftLabel)                              'public GuiComponent(?)          LeftLabel {get; set;}
           Case 43 : Return PutObject(GetObject(inputValues(2)).RightLabel)                             'public GuiComponent(?)          RightLabel {get; set;}
           Case 44 : Return GetObject(inputValues(2)).MaxLength                                         'public int                      MaxLength {get; set;}
           Case 45 : GetObject(inputValues(2)).MaxLength = CInt(inputValues(3)) : Return "0"             'public int                      MaxLength {get; set;}
           Case 46 : Return GetObject(inputValues(2)).Numerical                                         'public bool                     Numerical {get; set;}
           Case 47 : GetObject(inputValues(2)).Numerical = CBool(inputValues(3)) : Return "0"            'public bool                     Numerical {get; set;}
           Case 48 : Return GetObject(inputValues(2)).Required                                          'public bool                     Required {get; set;}
           Case 49 : GetObject(inputValues(2)).Required = CBool(inputValues(3)) : Return "0"             'public bool                     Required {get; set;}
           Case 50 : Return GetObject(inputValues(2)).CaretPosition                                     'public int                      CaretPosition {get; set;}
           Case 51 : GetObject(inputValues(2)).CaretPosition = CInt(inputValues(3)) : Return "0"         'public int                      CaretPosition {get; set;}
           Case 52 : Return GetObject(inputValues(2)).Highlighted                                      'public bool                     Highlighted {get; set;}
           Case 53 : GetObject(inputValues(2)).Highlighted = CBool(inputValues(3)) : Return "0"          'public bool                     Highlighted {get; set;}
           Case 54 : Return GetObject(inputValues(2)).IsHotspot                                        'public bool                     IsHotspot {get; set;}
           Case 55 : GetObject(inputValues(2)).IsHotspot = CBool(inputValues(3)) : Return "0"           'public bool                     IsHotspot {get; set;}
           Case 56 : Return GetObject(inputValues(2)).IsLeftLabel                                      'public bool                     IsLeftLabel {get; set;}
           Case 57 : GetObject(inputValues(2)).IsLeftLabel = CBool(inputValues(3)) : Return "0"         'public bool                     IsLeftLabel {get; set;}
           Case 58 : Return GetObject(inputValues(2)).IsRightLabel                                     'public bool                     IsRightLabel {get; set;}
           Case 59 : GetObject(inputValues(2)).IsRightLabel = CBool(inputValues(3)) : Return "0"        'public bool                     IsRightLabel {get; set;}
        End Select
        ' Command numbers outside 1 to 59 fall through to here and return "0" without touching any
        ' object, which looks the same as a successful setter.
        Return "0"
    End Function

End Module
