Partial Module SapGuiSwitch
    ''' <summary>
    ''' Runs one numbered command. Element 1 is the command number and element 2 identifies the
    ''' target object. Elements 3 and 4 carry the arguments, and element 0 is not read here. Getters
    ''' return the value as text, found objects go back through PutObject, and setters return "0".
    ''' </summary>
    Public Function callISapVContainerTarget(ByVal inputValues() As String) As String
        ' CInt throws on a non-numeric command and rounds halves to even, so "2.5" selects case 2
        ' and "3.5" selects case 4.
        Select Case CInt(inputValues(1))
            Case 1 'ISapVContainer.SetFocus
                GetObject(inputValues(2)).SetFocus()

                Return "0" 'return a zero to indicate success

            Case 2 'ISapVContainer.Visualize
                ' Cases 2, 4, 6, 7, 8 and 9 read element 4, so the array needs at least five
                ' elements for them or the index throws; cases 3 and 5 call the same methods
                ' without that argument.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))

            Case 3 'ISapVContainer.Visualize
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))

            Case 4 'ISapVContainer.FindById
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))

            Case 5 'ISapVContainer.FindById
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))

            Case 6 'ISapVContainer.FindByName
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))

            Case 7 'ISapVContainer.FindByNameEx
                ' The second argument goes through CInt, so it must be numeric text; the same
                ' holds for case 9.
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))

            Case 8 'ISapVContainer.FindAllByName
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))

            Case 9 'ISapVContainer.FindAllByNameEx
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))

            Case 10 'ISapVContainer.Name (get)
                ' The function returns String, so numeric and Boolean results are converted on the
                ' way out. For example, a width of 120 comes back as "120", and a Boolean comes
                ' back as "True" or "False".
                Return GetObject(inputValues(2)).Name

            Case 11 'ISapVContainer.Name (set)
                GetObject(inputValues(2)).Name = inputValues(3)

                Return "0" 'return a zero to indicate success

            Case 12 'ISapVContainer.Type (get)
                Return GetObject(inputValues(2)).Type

            Case 13 'ISapVContainer.Type (set)
                GetObject(inputValues(2)).Type = inputValues(3)

                Return "0" 'return a zero to indicate success

            Case 14 'ISapVContainer.TypeAsNumber (get)
                Return GetObject(inputValues(2)).TypeAsNumber

            Case 15 'ISapVContainer.TypeAsNumber (set)
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))

                Return "0" 'return a zero to indicate success

            Case 16 'ISapVContainer.ContainerType (get)
                Return GetObject(inputValues(2)).ContainerType

            Case 17 'ISapVContainer.ContainerType (set)
                ' CBool accepts "True" or "False" and numeric text: "0" gives False and any other
                ' number, such as "1", gives True.
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))

                Return "0" 'return a zero to indicate success

            Case 18 'ISapVContainer.Id (get)
                Return GetObject(inputValues(2)).Id

            Case 19 'ISapVContainer.Id (set)
                GetObject(inputValues(2)).Id = inputValues(3)

                Return "0" 'return a zero to indicate success

            Case 20 'ISapVContainer.Parent
                Return PutObject(GetObject(inputValues(2)).Parent)

            Case 21 'ISapVContainer.Text (get)
                Return GetObject(inputValues(2)).Text

            Case 22 'ISapVContainer.Text (set)
                GetObject(inputValues(2)).Text = inputValues(3)

                Return "0" 'return a zero to indicate success

            Case 23 'ISapVContainer.Width (get)
                Return GetObject(inputValues(2)).Width

            Case 24 'ISapVContainer.Width (set)
                GetObject(inputValues(2)).Width = CInt(inputValues(3))

                Return "0" 'return a zero to indicate success

            Case 25 'ISapVContainer.Height (get)
                Return GetObject(inputValues(2)).Height

            Case 26 'ISapVContainer.Height (set)
                GetObject(inputValues(2)).Height = CInt(inputValues(3))

                Return "0" 'return a zero to indicate success

            Case 27 'ISapVContainer.ScreenLeft (get)
                Return GetObject(inputValues(2)).ScreenLeft

            Case 28 'ISapVContainer.ScreenLeft (set)
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))

                Return "0" 'return a zero to indicate success

            Case 29 'ISapVContainer.ScreenTop (get)
                Return GetObject(inputValues(2)).ScreenTop

            Case 30 'ISapVContainer.ScreenTop (set)
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))

                Return "0" 'return a zero to indicate success

            Case 31 'ISapVContainer.Tooltip (get)
                Return GetObject(inputValues(2)).Tooltip

            Case 32 'ISapVContainer.Tooltip (set)
                GetObject(inputValues(2)).Tooltip = inputValues(3)

                Return "0" 'return a zero to indicate success

            Case 33 'ISapVContainer.Changeable (get)
                Return GetObject(inputValues(2)).Changeable

            Case 34 'ISapVContainer.Changeable (set)
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))

                Return "0" 'return a zero to indicate success

            Case 35 'ISapVContainer.Modified (get)
                Return GetObject(inputValues(2)).Modified

            Case 36 'ISapVContainer.Modified (set)
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))

                Return "0" 'return a zero to indicate success

            Case 37 'ISapVContainer.IconName (get)
                Return GetObject(inputValues(2)).IconName

            Case 38 'ISapVContainer.IconName (set)
                GetObject(inputValues(2)).IconName = inputValues(3)

                Return "0" 'return a zero to indicate success

            Case 39 'ISapVContainer.AccTooltip (get)
                Return GetObject(inputValues(2)).AccTooltip

            Case 40 'ISapVContainer.AccTooltip (set)
                GetObject(inputValues(2)).AccTooltip = inputValues(3)

                Return "0" 'return a zero to indicate success

            Case 41 'ISapVContainer.AccLabelCollection
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection)

            Case 42 'ISapVContainer.AccText (get)
                Return GetObject(inputValues(2)).AccText

            Case 43 'ISapVContainer.AccText (set)
                GetObject(inputValues(2)).AccText = inputValues(3)

                Return "0" 'return a zero to indicate success

            Case 44 'ISapVContainer.AccTextOnRequest (get)
                Return GetObject(inputValues(2)).AccTextOnRequest

            Case 45 'ISapVContainer.AccTextOnRequest (set)
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)

                Return "0" 'return a zero to indicate success

            Case 46 'ISapVContainer.ParentFrame
                Return PutObject(GetObject(inputValues(2)).ParentFrame)

            Case 47 'ISapVContainer.Children
                Return PutObject(GetObject(inputValues(2)).Children)

            ' An unknown command number also returns "0", so the caller sees the same reply as for
            ' a successful setter.
            Case Else
                Return "0"

        End Select

    End Function

End Module
