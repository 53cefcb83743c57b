' Runs one numbered operation on the object that GetObject returns for a string key, as part of a
' module split across partial files. In the caller's array, index 1 holds the operation code,
' index 2 holds the key, and indexes 3 and 4 hold arguments; index 0 is never read. Objects that
' come back are passed to PutObject, and PutObject's result is returned. Other values are returned
' as text, and setters and actions reply "0".
Partial Module SapGuiSwitch

    ''' <summary>
    ''' Every case reads indexes 1 and 2, and some cases also read index 3 or 4. A shorter array
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Public Function callISapCustomContainerTarget(ByVal inputValues() As String) As String
        ' CInt throws InvalidCastException on a non-numeric code and rounds a fractional one, so
        ' "2.5" selects case 2.
        Select Case CInt(inputValues(1))

            Case 1
                ' Actions that produce no value report success as the fixed string "0".
                GetObject(inputValues(2)).SetFocus()

                Return "0"

            Case 2
                ' Cases 2 and 3 call the same member, and case 2 also passes ValueOf of index 4.
                ' Cases 5 and 6 pair up the same way for FindById.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))
            Case 3
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))
            Case 4
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))

            Case 5
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))
            Case 6
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))

            Case 7
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))
            Case 8
                ' The Ex variants convert index 4 with CInt, while FindByName and FindAllByName
                ' pass it as a string.
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 9
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))
            Case 10
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))

            Case 11
                ' From here up to case 46, each getter is followed directly by its setter under
                ' the next code. The setter converts index 3 with CInt or CBool to match the
                ' property.
                Return GetObject(inputValues(2)).Name()
            Case 12
                GetObject(inputValues(2)).Name = inputValues(3)

                Return "0"

            Case 13
                Return GetObject(inputValues(2)).Type()
            Case 14
                GetObject(inputValues(2)).Type = inputValues(3)

                Return "0"

            Case 15
                Return GetObject(inputValues(2)).TypeAsNumber()
            Case 16
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))

                Return "0"

            Case 17
                Return GetObject(inputValues(2)).ContainerType()
            Case 18
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))

                Return "0"

            Case 19
                Return GetObject(inputValues(2)).Id()
            Case 20
                GetObject(inputValues(2)).Id = inputValues(3)

                Return "0"

            Case 21
                Return PutObject(GetObject(inputValues(2)).Parent())

            Case 22
                Return GetObject(inputValues(2)).Text()
            Case 23
                GetObject(inputValues(2)).Text = inputValues(3)

                Return "0"

            Case 24
                Return GetObject(inputValues(2)).Width()
            Case 25
                GetObject(inputValues(2)).Width = CInt(inputValues(3))

                Return "0"

            Case 26
                Return GetObject(inputValues(2)).Height()
            Case 27
                GetObject(inputValues(2)).Height = CInt(inputValues(3))

                Return "0"

            Case 28
                Return GetObject(inputValues(2)).ScreenLeft()
            Case 29
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))

                Return "0"

            Case 30
                Return GetObject(inputValues(2)).ScreenTop()
            Case 31
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))

                Return "0"

            Case 32
                Return GetObject(inputValues(2)).Tooltip()
            Case 33
                GetObject(inputValues(2)).Tooltip = inputValues(3)

                Return "0"

            Case 34
                ' A Boolean read comes back as "True" or "False". CBool on the setter side accepts
                ' those words and also numeric text, where "0" means False.
                Return GetObject(inputValues(2)).Changeable()
            Case 35
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))

                Return "0"

            Case 36
                Return GetObject(inputValues(2)).Modified()
            Case 37
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))

                Return "0"

            Case 38
                Return GetObject(inputValues(2)).IconName()
            Case 39
                GetObject(inputValues(2)).IconName = inputValues(3)

                Return "0"

            Case 40
                Return GetObject(inputValues(2)).AccTooltip()
            Case 41
                GetObject(inputValues(2)).AccTooltip = inputValues(3)

                Return "0"

            Case 42
                ' AccLabelCollection, ParentFrame and Children go through PutObject, as Parent
                ' does, because they return objects.
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection())

            Case 43
                Return GetObject(inputValues(2)).AccText()
            Case 44
                GetObject(inputValues(2)).AccText = inputValues(3)

                Return "0"

            Case 45
                Return GetObject(inputValues(2)).AccTextOnRequest()
            Case 46
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)

                Return "0"

            Case 47
                Return PutObject(GetObject(inputValues(2)).ParentFrame())

            Case 48
                Return PutObject(GetObject(inputValues(2)).Children())

        End Select

        ' An unmatched code, such as 0 or 49, gets the same "0" as a successful setter.
        Return "0"
    End Function

End Module
