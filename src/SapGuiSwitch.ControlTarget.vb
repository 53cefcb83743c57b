Partial Module SapGuiSwitch

    ''' <summary>
    ''' Dispatches one request. Element 1 picks the operation, element 2 is the stored handle, and
    ''' elements 3 and 4 carry arguments. A short array throws IndexOutOfRangeException. Setters
    ''' return "0".
    ''' </summary>
    Public Function callISapControlTarget(inputValues() As String) As String

        ' CInt rounds fractional text to even, so "4.5" becomes 4. Non-numeric text throws
        ' InvalidCastException.
        Select Case CInt(inputValues(1))

            Case 1  '-> ISapControlTarget SetFocus() As Long  

                ' The SetFocus result is discarded, and the caller always gets "0".
                GetObject(inputValues(2)).SetFocus()

                Return "0"


            Case 2  '-> ISapControlTarget DumpState(Optional DebugLevel As Long = 100) As String  

                ' The dump goes back through PutObject, so the caller receives a new handle rather
                ' than the dump text.
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))


            Case 3  '-> ISapControlTarget Visualize(Optional Visualized As Boolean = True, Optional SapStyle As SapParameterizedStyle = Nothing) As String  

                ' CBool accepts "True"/"False" or numeric text, and any nonzero number means True.
                Return CStr(GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4))))


            Case 4  '-> ISapControlTarget VisualizeEx(Optional Visualized As Boolean = True) As String  

                ' Only the first argument is passed, so the style argument keeps its declared
                ' default.
                Return CStr(GetObject(inputValues(2)).Visualize(CBool(inputValues(3))))


                '-- Properties ------------------------------------------------------------------------

            Case 5  '-> BSTR Name  Retrieving value of Name property

                Return CStr(GetObject(inputValues(2)).Name)


            Case 6  '-> BSTR Name  Setting value of Name property

                GetObject(inputValues(2)).Name = inputValues(3)

                Return "0"


            Case 7  '-> BSTR Type  Retrieving value of Type property

                Return CStr(GetObject(inputValues(2)).Type)


            Case 8  '-> BSTR Type  Setting value of Type property

                GetObject(inputValues(2)).Type = inputValues(3)

                Return "0"


            Case 9  '-> long TypeAsNumber  Retrieving value of TypeAsNumber property

                Return CStr(GetObject(inputValues(2)).TypeAsNumber)


            Case 10  '-> long TypeAsNumber  Setting value of TypeAsNumber property

                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))

                Return "0"


            Case 11  '-> BSTR ContainerType  Retrieving value of ContainerType property

                Return CStr(GetObject(inputValues(2)).ContainerType)


            Case 12  '-> BSTR ContainerType  Setting value of ContainerType property

                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))

                Return "0"


            Case 13  '-> BSTR Id  Retrieving value of Id property

                Return CStr(GetObject(inputValues(2)).Id)


            Case 14  '-> BSTR Id  Setting value of Id property

                GetObject(inputValues(2)).Id = inputValues(3)

                Return "0"


            Case 15  '-> ISapControlTarget Parent  Retrieving value of Parent property

                ' Objects go back through PutObject as handles that later requests can pass in
                ' element 2.
                Return PutObject(GetObject(inputValues(2)).Parent)


            Case 16  '-> BSTR Text  Retrieving value of Text property

                Return CStr(GetObject(inputValues(2)).Text)


            Case 17  '-> BSTR Text  Setting value of Text property

                GetObject(inputValues(2)).Text = inputValues(3)

                Return "0"


            Case 18  '-> long Width  Retrieving value of Width property

                Return CStr(GetObject(inputValues(2)).Width)


            Case 19  '-> long Width  Setting value of Width property

                ' CInt limits the value to the Int32 range, and larger numbers throw
                ' OverflowException.
                GetObject(inputValues(2)).Width = CInt(inputValues(3))

                Return "0"


            Case 20  '-> long Height  Retrieving value of Height property

                Return CStr(GetObject(inputValues(2)).Height)


            Case 21  '-> long Height  Setting value of Height property

                GetObject(inputValues(2)).Height = CInt(inputValues(3))

                Return "0"


            Case 22  '-> long ScreenLeft  Retrieving value of ScreenLeft property

                Return CStr(GetObject(inputValues(2)).ScreenLeft)


            Case 23  '-> long ScreenLeft  Setting value of ScreenLeft property

                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))

                Return "0"


            Case 24  '-> long ScreenTop  Retrieving value of ScreenTop property

                Return CStr(GetObject(inputValues(2)).ScreenTop)


            Case 25  '-> long ScreenTop  Setting value of ScreenTop property

                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))

                Return "0"


            Case 26  '-> BSTR Tooltip  Retrieving value of Tooltip property

                Return CStr(GetObject(inputValues(2)).Tooltip)


            Case 27  '-> BSTR Tooltip  Setting value of Tooltip property

                GetObject(inputValues(2)).Tooltip = inputValues(3)

                Return "0"


            Case 28  '-> BSTR Changeable  Retrieving value of Changeable property

                ' CStr of a Boolean yields "True" or "False", not a number.
                Return CStr(GetObject(inputValues(2)).Changeable)


            Case 29  '-> BSTR Changeable  Setting value of Changeable property

                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))

                Return "0"


            Case 30  '-> BSTR Modified  Retrieving value of Modified property

                Return CStr(GetObject(inputValues(2)).Modified)


            Case 31  '-> BSTR Modified  Setting value of Modified property

                GetObject(inputValues(2)).Modified = CBool(inputValues(3))

                Return "0"


            Case 32  '-> BSTR IconName  Retrieving value of IconName property

                Return CStr(GetObject(inputValues(2)).IconName)


            Case 33  '-> BSTR IconName  Setting value of IconName property

                GetObject(inputValues(2)).IconName = inputValues(3)

                Return "0"


            Case 34  '-> BSTR AccTooltip  Retrieving value of AccTooltip property

                Return CStr(GetObject(inputValues(2)).AccTooltip)


            Case 35  '-> BSTR AccTooltip  Setting value of AccTooltip property

                GetObject(inputValues(2)).AccTooltip = inputValues(3)

                Return "0"


            Case 36  '-> ISapControlCollection AccLabelCollection  Retrieving value of AccLabelCollection property

                ' The collection itself is stored, and its items are not expanded here.
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection)


            Case 37  '-> BSTR AccText  Retrieving value of AccText property

                Return CStr(GetObject(inputValues(2)).AccText)


            Case 38  '-> BSTR AccText  Setting value of AccText property

                GetObject(inputValues(2)).AccText = inputValues(3)

                Return "0"


            Case 39  '-> BSTR AccTextOnRequest  Retrieving value of AccTextOnRequest property

                Return CStr(GetObject(inputValues(2)).AccTextOnRequest)


            Case 40  '-> BSTR AccTextOnRequest  Setting value of AccTextOnRequest property

                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)

                Return "0"


            Case 41  '-> ISapControlTarget ParentFrame  Retrieving value of ParentFrame property

                Return PutObject(GetObject(inputValues(2)).ParentFrame)


            Case Else
                ' An unknown operation code also returns "0", the same reply a successful setter
                ' gives.
                Return "0"

        End Select

    End Function

End Module
