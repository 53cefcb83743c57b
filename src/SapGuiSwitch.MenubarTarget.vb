' Runs one scripting operation, chosen by a numeric code, on a menubar object and returns the
' result as a String. The caller passes a string array: inputValues(1) is the operation code,
' inputValues(2) is the key that GetObject resolves to the target object, and any further slots
' hold arguments. Those arguments are converted with CInt, CBool or ValueOf before the call.
' Results that are objects go through PutObject and its String result is returned; other getters
' return the property value converted to String. SetFocus and every setter return "0".
Partial Module SapGuiSwitch

    Public Function callIGuiMenubarTarget(ByVal inputValues() As String) As String

        ' CInt throws on text that is not numeric and rounds fractional text, so "2.5" selects
        ' case 2. A code outside 1 to 47 reaches Case Else.
        Select Case CInt(inputValues(1))
            Case 1 'SetFocus
                ' SetFocus yields no value, so "0" is returned only to signal that the call
                ' completed.
                GetObject(inputValues(2)).SetFocus()
                Return "0"
            Case 2 'Visualize
                ' Both arguments are needed in this form. CBool accepts "True", "False" or numeric
                ' text, so "1" becomes True, and inputValues(4) is passed through ValueOf.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))
            Case 3 'Visualize one param
                ' Only three slots are read here, so an array of length four is enough.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))
            Case 4 'FindById
                ' The found element is an object, so it goes through PutObject rather than being
                ' returned directly.
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))
            Case 5 'FindById one param
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))
            Case 6 'FindByName
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))
            Case 7 'FindByNameEx
                ' Unlike FindByName, the Ex variant reads slot 4 as a number through CInt. For
                ' example, "42" becomes 42.
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 8 'FindAllByName
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))
            Case 9 'FindAllByNameEx
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 10 'Get Name
                Return GetObject(inputValues(2)).Name
            Case 11 'Set Name
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 12 'Get Type
                Return GetObject(inputValues(2)).Type
            Case 13 'Set Type
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 14 'Get TypeAsNumber
                Return GetObject(inputValues(2)).TypeAsNumber
            Case 15 'Set TypeAsNumber
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 16 'Get ContainerType
                Return GetObject(inputValues(2)).ContainerType
            Case 17 'Set ContainerType
                ' A boolean setter with the text "0" sets False, and any other numeric text sets
                ' True.
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 18 'Get Id
                Return GetObject(inputValues(2)).Id
            Case 19 'Set Id
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 20 'Get Parent
                ' Parent, ParentFrame, Children and AccLabelCollection are object-valued, so like
                ' the Find calls they return PutObject's string.
                Return PutObject(GetObject(inputValues(2)).Parent)
            Case 21 'Get Text
                Return GetObject(inputValues(2)).Text
            Case 22 'Set Text
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 23 'Get Width
                ' Numeric properties are converted to text on return, so a width of 120 comes back
                ' as "120".
                Return GetObject(inputValues(2)).Width
            Case 24 'Set Width
                ' Non-numeric text makes CInt throw before the property is touched.
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"
            Case 25 'Get Height
                Return GetObject(inputValues(2)).Height
            Case 26 'Set Height
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"
            Case 27 'Get ScreenLeft
                Return GetObject(inputValues(2)).ScreenLeft
            Case 28 'Set ScreenLeft
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"
            Case 29 'Get ScreenTop
                Return GetObject(inputValues(2)).ScreenTop
            Case 30 'Set ScreenTop
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"
            Case 31 'Get Tooltip
                Return GetObject(inputValues(2)).Tooltip
            Case 32 'Set Tooltip
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 33 'Get Changeable
                Return GetObject(inputValues(2)).Changeable
            Case 34 'Set Changeable
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 35 'Get Modified
                Return GetObject(inputValues(2)).Modified
            Case 36 'Set Modified
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"
            Case 37 'Get IconName
                Return GetObject(inputValues(2)).IconName
            Case 38 'Set IconName
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case 39 'Get AccTooltip
                Return GetObject(inputValues(2)).AccTooltip
            Case 40 'Set AccTooltip
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"
            Case 41 'Get AccLabelCollection
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection)
            Case 42 'Get AccText
                Return GetObject(inputValues(2)).AccText
            Case 43 'Set AccText
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"
            Case 44 'Get AccTextOnRequest
                Return GetObject(inputValues(2)).AccTextOnRequest
            Case 45 'Set AccTextOnRequest
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"
            Case 46 'Get ParentFrame
                Return PutObject(GetObject(inputValues(2)).ParentFrame)
            Case 47 'children
                Return PutObject(GetObject(inputValues(2)).Children)
            ' An unknown code returns the same "0" as a successful setter, so the result alone
            ' cannot tell the two apart.
            Case Else
                Return "0"
        End Select
    End Function

End Module
