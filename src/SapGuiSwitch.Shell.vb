' Runs one operation, chosen by a numeric code, against a GUI object held by SapGuiController, and
' hands back a string result. The caller passes a string array: element 1 is the operation code,
' element 2 is the key that GetObject resolves to the target, and elements 3 and 4 carry
' arguments. Results that are objects go through SapGuiController.PutObject, and the string it
' returns is what the caller gets. Scalar results are turned into text with CStr. Setters and
' actions that return nothing give back "0".
Partial Module SapGuiSwitch

    ''' <summary>
    ''' Element 0 of inputValues is never read here. A call such as {"", "27", key} reads only
    ''' elements 1 and 2, while setters and the Find cases also need element 3 and sometimes element
    ''' 4.
    ''' </summary>
    Public Function callISapShell(ByVal inputValues() As String) As String


        ' CInt parses the code text, so "27" selects the Width getter. Text that is not numeric
        ' throws InvalidCastException before any object is touched, and a fractional code is
        ' rounded to the nearest integer before matching.
        Select Case CInt(inputValues(1))

            ' Cases that only act on the object return the fixed string "0", because they have no
            ' value of their own to report.
            Case 1 ' SetFocus  
                SapGuiController.GetObject(inputValues(2)).SetFocus()
                Return "0"

            Case 2 ' FindById(Id, [Type])  
                ' The type argument passes through ValueOf here, whereas FindByName gets the raw
                ' string and FindByNameEx gets CInt of it.
                ' PutObject stores the result object, and only the string it returns goes back to
                ' the caller.
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).FindById(inputValues(3), SapGuiController.ValueOf(inputValues(4))))

            ' This is the same lookup as case 2 without the type argument, so only elements 2 and
            ' 3 are needed.
            Case 3 ' FindById(Id)  
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).FindById(inputValues(3)))

            Case 4 ' FindByName(Name, Type)  
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))

            Case 5 ' FindByNameEx(Name, Type)  
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))

            ' The collection that FindAllByName returns is stored whole by PutObject, so the
            ' caller receives one string for the collection rather than its items.
            Case 6 ' FindAllByName(Name, Type)  
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))

            Case 7 ' FindAllByNameEx(Name, Type)  
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))

            Case 8 ' SelectContextMenuItem(ItemName)  
                SapGuiController.GetObject(inputValues(2)).SelectContextMenuItem(inputValues(3))
                Return "0"

            Case 9 ' SelectContextMenuItemByText(ItemText)  
                SapGuiController.GetObject(inputValues(2)).SelectContextMenuItemByText(inputValues(3))
                Return "0"

            ' The position is passed on as the raw string from element 3, with no conversion to a
            ' number here.
            Case 10 ' SelectContextMenuItemByPosition(ItemPosition)  
                SapGuiController.GetObject(inputValues(2)).SelectContextMenuItemByPosition(inputValues(3))
                Return "0"

            ' CBool accepts "True" or "False", or numeric text where any nonzero value means True.
            ' The Boolean result comes back as "True" or "False" through CStr.
            Case 11 ' Visualize(PointsVisible, Type)  
                Return CStr(SapGuiController.GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), SapGuiController.ValueOf(inputValues(4))))

            Case 12 ' Visualize(PointsVisible)  
                Return CStr(SapGuiController.GetObject(inputValues(2)).Visualize(CBool(inputValues(3))))

            ' The Discard argument is forwarded unconverted, and the object DumpState returns is
            ' stored through PutObject like the Find results.
            Case 13 ' DumpState(Discard)  
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).DumpState(inputValues(3)))

            ' Each getter case converts the property with CStr, so numbers come back as decimal
            ' text and Booleans as "True" or "False".
            Case 14 ' [get]Name  
                Return CStr(SapGuiController.GetObject(inputValues(2)).Name)

            Case 15 ' [set]Name(StInput)  
                SapGuiController.GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"

            Case 16 ' [get]Type  
                Return CStr(SapGuiController.GetObject(inputValues(2)).Type)

            Case 17 ' [set]Type(StInput)  
                SapGuiController.GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"

            Case 18 ' [get]TypeAsNumber  
                Return CStr(SapGuiController.GetObject(inputValues(2)).TypeAsNumber)

            ' CInt throws OverflowException for a value outside the Int32 range, for example
            ' "3000000000", and the property is then left unchanged.
            Case 19 ' [set]TypeAsNumber(NumInput)  
                SapGuiController.GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"

            Case 20 ' [get]ContainerType  
                Return CStr(SapGuiController.GetObject(inputValues(2)).ContainerType)

            ' The Boolean setters all parse element 3 with CBool, so a "True" or "False" read back
            ' from a getter can be fed straight into the matching setter.
            Case 21 ' [set]ContainerType(Status)  
                SapGuiController.GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"

            Case 22 ' [get]Id  
                Return CStr(SapGuiController.GetObject(inputValues(2)).Id)

            Case 23 ' [set]Id(Name)  
                SapGuiController.GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"

            ' Parent is an object, so it goes through PutObject rather than CStr, as do
            ' ParentFrame, Children, AccLabelCollection and CurrentContextMenu further down.
            Case 24 ' [get]Parent  
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).Parent)

            Case 25 ' [get]Text  
                Return CStr(SapGuiController.GetObject(inputValues(2)).Text)

            Case 26 ' [set]Text(""))  
                SapGuiController.GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"

            Case 27 ' [get]Width  
                Return CStr(SapGuiController.GetObject(inputValues(2)).Width)

            Case 28 ' [set]Width(Pixel)  
                SapGuiController.GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"

            Case 29 ' [get]Height  
                Return CStr(SapGuiController.GetObject(inputValues(2)).Height)

            Case 30 ' [set]Height(Pixel)  
                SapGuiController.GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"

            Case 31 ' [get]ScreenLeft  
                Return CStr(SapGuiController.GetObject(inputValues(2)).ScreenLeft)

            Case 32 ' [set]ScreenLeft(Pixel)  
                SapGuiController.GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"

            Case 33 ' [get]ScreenTop  
                Return CStr(SapGuiController.GetObject(inputValues(2)).ScreenTop)

            Case 34 ' [set]ScreenTop(Pixel)  
                SapGuiController.GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"

            Case 35 ' [get]Tooltip  
                Return CStr(SapGuiController.GetObject(inputValues(2)).Tooltip)

            Case 36 ' [set]Tooltip(""))  
                SapGuiController.GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"

            Case 37 ' [get]Changeable  
                ' Reading gives "True" or "False", and case 38 accepts the same text back.
                Return CStr(SapGuiController.GetObject(inputValues(2)).Changeable)

            Case 38 ' [set]Changeable(Status)  
                SapGuiController.GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"

            Case 39 ' [get]Modified  
                Return CStr(SapGuiController.GetObject(inputValues(2)).Modified)

            Case 40 ' [set]Modified(Status)  
                SapGuiController.GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"

            Case 41 ' [get]ICONName  
                Return CStr(SapGuiController.GetObject(inputValues(2)).IconName)

            Case 42 ' [set]ICONName(Name)  
                SapGuiController.GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"

            Case 43 ' [get]AccTooltip  
                Return CStr(SapGuiController.GetObject(inputValues(2)).AccTooltip)

            Case 44 ' [set]AccTooltip("")  
                SapGuiController.GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"

            Case 45 ' [get]AccLabelCollection  
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).AccLabelCollection)

            Case 46 ' [get]AccText  
                Return CStr(SapGuiController.GetObject(inputValues(2)).AccText)

            Case 47 ' [set]AccText ("")  
                SapGuiController.GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"

            Case 48 ' [get]AccTextOnRequest  
                Return CStr(SapGuiController.GetObject(inputValues(2)).AccTextOnRequest)

            Case 49 ' [set]AccTextOnRequest()  
                SapGuiController.GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"

            Case 50 ' [get]ParentFrame  
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).ParentFrame)

            Case 51 ' [get]Children  
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).Children)

            Case 52 ' [get]SubType  
                Return CStr(SapGuiController.GetObject(inputValues(2)).SubType)

            Case 53 ' [set]SubType(StInput)  
                SapGuiController.GetObject(inputValues(2)).SubType = inputValues(3)
                Return "0"

            Case 54 ' [get]CurrentContextMenu  
                Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).CurrentContextMenu)

            ' Handle is read back as decimal text, while the setter in case 56 converts with CInt
            ' and is therefore limited to the Int32 range.
            Case 55 ' [get]Handle  
                Return CStr(SapGuiController.GetObject(inputValues(2)).Handle)

            Case 56 ' [set]Handle(NumInput)  
                SapGuiController.GetObject(inputValues(2)).Handle = CInt(inputValues(3))
                Return "0"

        End Select

        ' A code that matches no case, such as 0 or 57, reaches this line and returns "0". The
        ' caller sees the same result it gets from a successful setter.
        Return "0"

    End Function

End Module
