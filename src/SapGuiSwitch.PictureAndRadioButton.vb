' Routes a text-encoded request to a member of a picture control or a radio-button control. Each
' request is a String array: element 1 picks the member, element 2 is handed to GetObject to get
' the target, and elements 3 and 4, where used, carry the arguments. Element 0 is never read here.
' Both functions send every result back as a String: a property's value converted to text, the
' result of PutObject for members that yield objects, or "0" for actions, setters and unknown
' codes. Each request is handled on its own, with no state kept between calls.
Partial Module SapGuiSwitch
    ''' <summary>
    ''' Codes 1 to 8 run actions. From 9 on, codes come in pairs, read then write: odd codes return
    ''' a property and the next even code sets it. For example, 17 returns Text and 18 sets it from
    ''' element 3.
    ''' </summary>
    Public Function callISapPictureTarget(ByVal inputValues() As String) As String
        ' CInt throws on text that is not a number. A fractional code is rounded to even first, so
        ' "2.5" becomes 2 and runs DoubleClick.
        Select Case CInt(inputValues(1))
            Case 1 'ISapPicture.Click 
                GetObject(inputValues(2)).Click()
                Return "0"
            Case 2 'ISapPicture.DoubleClick 
                GetObject(inputValues(2)).DoubleClick()
                Return "0"
            Case 3 'ISapPicture.ClickPictureArea 
                ' Elements 3 and 4 are passed in order as the two integer arguments. An array with
                ' fewer than five elements throws IndexOutOfRangeException here and in the other
                ' two-argument cases.
                GetObject(inputValues(2)).ClickPictureArea(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"
            Case 4 'ISapPicture.DoubleClickPictureArea 
                GetObject(inputValues(2)).DoubleClickPictureArea(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"
            Case 5 'ISapPicture.ClickControlArea 
                GetObject(inputValues(2)).ClickControlArea(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"
            Case 6 'ISapPicture.DoubleClickControlArea 
                GetObject(inputValues(2)).DoubleClickControlArea(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"
            Case 7 'ISapPicture.ContextMenu 
                GetObject(inputValues(2)).ContextMenu(CInt(inputValues(3)), CInt(inputValues(4)))
                Return "0"
            Case 8 'ISapPicture.SelectContextMenuItem 
                ' The menu item argument is passed as the raw string, with no conversion.
                GetObject(inputValues(2)).SelectContextMenuItem(inputValues(3))
                Return "0"
            Case 9 'ISapPicture.Name 
                ' The return type is String, so whatever the property yields is converted to text
                ' on the way out. A Boolean such as Changeable in code 21 comes back as "True" or
                ' "False".
                Return GetObject(inputValues(2)).Name
            Case 10 'ISapPicture.Name 
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 11 'ISapPicture.Type 
                Return GetObject(inputValues(2)).Type
            Case 12 'ISapPicture.Type 
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 13 'ISapPicture.SubType 
                Return GetObject(inputValues(2)).SubType
            Case 14 'ISapPicture.SubType 
                GetObject(inputValues(2)).SubType = inputValues(3)
                Return "0"
            Case 15 'ISapPicture.Id 
                Return GetObject(inputValues(2)).Id
            Case 16 'ISapPicture.Id 
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 17 'ISapPicture.Text 
                Return GetObject(inputValues(2)).Text
            Case 18 'ISapPicture.Text 
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 19 'ISapPicture.Tooltip 
                Return GetObject(inputValues(2)).Tooltip
            Case 20 'ISapPicture.Tooltip 
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 21 'ISapPicture.Changeable 
                Return GetObject(inputValues(2)).Changeable
            Case 22 'ISapPicture.Changeable 
                ' CBool accepts "True" or "False", or numeric text where any nonzero value counts
                ' as true. So "1" sets true and "0" sets false, while other text throws.
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 23 'ISapPicture.DisplayMode 
                Return GetObject(inputValues(2)).DisplayMode
            Case 24 'ISapPicture.DisplayMode 
                GetObject(inputValues(2)).DisplayMode = inputValues(3)
                Return "0"
            Case 25 'ISapPicture.Icon 
                Return GetObject(inputValues(2)).Icon
            Case 26 'ISapPicture.Icon 
                GetObject(inputValues(2)).Icon = inputValues(3)
                Return "0"
            Case 27 'ISapPicture.Url 
                Return GetObject(inputValues(2)).Url
            Case 28 'ISapPicture.Url 
                GetObject(inputValues(2)).Url = inputValues(3)
                Return "0"
            Case 29 'ISapPicture.AltText 
                Return GetObject(inputValues(2)).AltText
            Case 30 'ISapPicture.AltText 
                GetObject(inputValues(2)).AltText = inputValues(3)
                Return "0"
            ' An unknown code returns "0", the same reply as a successful action. The caller
            ' cannot tell the two apart.
            Case Else
                Return "0"
        End Select
    End Function


    ''' <summary>
    ''' Codes are not paired by a fixed parity. Read-only members at 16, 37 and 42 take a single
    ''' code each, so from 17 onward odd codes read and even codes write, the opposite of 6 to 15.
    ''' Check the table before adding codes.
    ''' </summary>
    Public Function callISapRadioButtonTarget(ByVal inputValues() As String) As String
        Select Case CInt(inputValues(1))
            Case 1 'ISapRadioButton.SetFocus 
                GetObject(inputValues(2)).SetFocus()
                Return "0"
            Case 2 'ISapRadioButton.Visualize 
                ' Element 3 is converted to Boolean. Element 4 goes through ValueOf rather than a
                ' built-in conversion. The call's own return value becomes the reply, not "0".
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))
            Case 3 'ISapRadioButton.Visualize 
                ' This is the same member as code 2 but called with only the Boolean argument. It
                ' suits requests that have no element 4.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))
            Case 4 'ISapRadioButton.Select 
                GetObject(inputValues(2)).Select()
                Return "0"
            Case 5 'ISapRadioButton.DumpState 
                ' DumpState takes element 3 as plain text. Its result is not converted to text
                ' directly: it goes through PutObject, and that return value becomes the reply.
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            Case 6 'ISapRadioButton.Name 
                Return GetObject(inputValues(2)).Name
            Case 7 'ISapRadioButton.Name 
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 8 'ISapRadioButton.Type 
                Return GetObject(inputValues(2)).Type
            Case 9 'ISapRadioButton.Type 
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 10 'ISapRadioButton.TypeAsNumber 
                Return GetObject(inputValues(2)).TypeAsNumber
            Case 11 'ISapRadioButton.TypeAsNumber 
                ' CInt rounds fractional text to the nearest even integer, so "7.5" sets 8 and
                ' "6.5" sets 6. Text outside the Integer range throws OverflowException.
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 12 'ISapRadioButton.ContainerType 
                Return GetObject(inputValues(2)).ContainerType
            Case 13 'ISapRadioButton.ContainerType 
                ' ContainerType is written from CBool here, so element 3 must be Boolean or
                ' numeric text even though the read in code 12 returns text.
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 14 'ISapRadioButton.Id 
                Return GetObject(inputValues(2)).Id
            Case 15 'ISapRadioButton.Id 
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 16 'ISapRadioButton.Parent 
                ' Parent is a related control, not a simple value, so it goes through PutObject
                ' like the other object-valued members at 37 and 42.
                Return PutObject(GetObject(inputValues(2)).Parent)
            Case 17 'ISapRadioButton.Text 
                Return GetObject(inputValues(2)).Text
            Case 18 'ISapRadioButton.Text 
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 19 'ISapRadioButton.Width 
                Return GetObject(inputValues(2)).Width
            Case 20 'ISapRadioButton.Width 
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"
            Case 21 'ISapRadioButton.Height 
                Return GetObject(inputValues(2)).Height
            Case 22 'ISapRadioButton.Height 
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"
            Case 23 'ISapRadioButton.ScreenLeft 
                Return GetObject(inputValues(2)).ScreenLeft
            Case 24 'ISapRadioButton.ScreenLeft 
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"
            Case 25 'ISapRadioButton.ScreenTop 
                Return GetObject(inputValues(2)).ScreenTop
            Case 26 'ISapRadioButton.ScreenTop 
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"
            Case 27 'ISapRadioButton.Tooltip 
                Return GetObject(inputValues(2)).Tooltip
            Case 28 'ISapRadioButton.Tooltip 
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 29 'ISapRadioButton.Changeable 
                Return GetObject(inputValues(2)).Changeable
            Case 30 'ISapRadioButton.Changeable 
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 31 'ISapRadioButton.Modified 
                Return GetObject(inputValues(2)).Modified
            Case 32 'ISapRadioButton.Modified 
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"
            Case 33 'ISapRadioButton.IconName 
                Return GetObject(inputValues(2)).IconName
            Case 34 'ISapRadioButton.IconName 
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case 35 'ISapRadioButton.AccTooltip 
                Return GetObject(inputValues(2)).AccTooltip
            Case 36 'ISapRadioButton.AccTooltip 
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"
            Case 37 'ISapRadioButton.AccLabelCollection 
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection)
            Case 38 'ISapRadioButton.AccText 
                Return GetObject(inputValues(2)).AccText
            Case 39 'ISapRadioButton.AccText 
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"
            Case 40 'ISapRadioButton.AccTextOnRequest 
                Return GetObject(inputValues(2)).AccTextOnRequest
            Case 41 'ISapRadioButton.AccTextOnRequest 
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"
            Case 42 'ISapRadioButton.ParentFrame 
                Return PutObject(GetObject(inputValues(2)).ParentFrame)
            Case 43 'ISapRadioButton.Selected 
                ' Selected is read as a Boolean and returned as "True" or "False". Code 44 writes
                ' it back from the same forms that CBool accepts.
                Return GetObject(inputValues(2)).Selected
            Case 44 'ISapRadioButton.Selected 
                GetObject(inputValues(2)).Selected = CBool(inputValues(3))
                Return "0"
            ' As with pictures, codes above 44 or below 1 do nothing and reply "0".
            Case Else
                Return "0"
        End Select
    End Function

End Module
