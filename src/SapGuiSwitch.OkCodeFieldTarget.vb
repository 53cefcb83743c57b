' Runs one operation, picked by the numeric code in inputValues(1), on the object that GetObject
' gives for inputValues(2), using inputValues(3) and inputValues(4) as arguments. Getters return
' the property value converted to the function's String result, while setters and plain method
' calls return "0". Properties that hold objects pass through PutObject before they are returned.
' Codes outside 1 to 43 match no Case and also return "0".
Partial Module SapGuiSwitch

    Function callISapOkCodeFieldTarget(ByVal inputValues() As String) As String
        ' CInt throws on non-numeric text and rounds fractions to even, so "2.5" selects case 2
        ' and "3.5" selects case 4. The array needs at least two elements here, and more for cases
        ' that read index 3 or 4.
        Select Case CInt(inputValues(1))
            Case 1
                GetObject(inputValues(2)).SetFocus()               ' 1: PTI_SETFOCUS (ISapOkCodeFieldTarget)
                Return "0"

            Case 2
                ' This two-argument form needs five elements, and inputValues(4) passes through
                ' ValueOf before the call.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))

            Case 3
                ' Same method without the second argument, so four elements are enough.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))

            Case 4
                GetObject(inputValues(2)).PressF1()                ' 4: PTI_PRESSF1 (ISapOkCodeFieldTarget)
                Return "0"

            Case 5
                ' The Return converts each getter result to String, so a numeric property such as
                ' Width comes back as its digits.
                Return GetObject(inputValues(2)).Name
            Case 6
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"

            Case 7
                Return GetObject(inputValues(2)).Type
            Case 8
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"

            Case 9
                Return GetObject(inputValues(2)).TypeAsNumber
            Case 10
                ' CInt also rounds here, so "12.5" is stored as 12.
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"

            Case 11
                Return GetObject(inputValues(2)).ContainerType
            Case 12
                ' CBool on text accepts "True" or "False" and also numeric text such as "1" or
                ' "0". Any other text throws.
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"

            Case 13
                Return GetObject(inputValues(2)).Id

            Case 14
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"

            Case 15
                ' Parent is an object rather than a plain value, so it goes through PutObject
                ' instead of the String conversion.
                Return PutObject(GetObject(inputValues(2)).Parent)

            Case 16
                Return GetObject(inputValues(2)).Text
            Case 17
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"

            Case 18
                Return GetObject(inputValues(2)).Width
            Case 19
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"

            Case 20
                Return GetObject(inputValues(2)).Height
            Case 21
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"

            Case 22
                Return GetObject(inputValues(2)).ScreenLeft
            Case 23
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"

            Case 24
                Return GetObject(inputValues(2)).ScreenTop
            Case 25
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"

            Case 26
                Return GetObject(inputValues(2)).Tooltip
            Case 27
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"

            Case 28
                ' A Boolean result becomes the text "True" or "False", not "1" or "0".
                Return GetObject(inputValues(2)).Changeable
            Case 29
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"

            Case 30
                Return GetObject(inputValues(2)).Modified
            Case 31
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"

            Case 32
                Return GetObject(inputValues(2)).IconName
            Case 33
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"

            Case 34
                Return GetObject(inputValues(2)).AccTooltip
            Case 35
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"

            Case 36
                ' The label collection is an object too, so it is returned through PutObject like
                ' Parent.
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection)

            Case 37
                Return GetObject(inputValues(2)).AccText
            Case 38
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"

            Case 39
                Return GetObject(inputValues(2)).AccTextOnRequest
            Case 40
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"

            Case 41
                Return PutObject(GetObject(inputValues(2)).ParentFrame)  ' Read-Only

            Case 42
                Return GetObject(inputValues(2)).Opened
            Case 43
                GetObject(inputValues(2)).Opened = CBool(inputValues(3))
                Return "0"

        End Select
        ' This line is reached only when no Case matches, because every Case returns.
        Return "0"
    End Function

End Module
