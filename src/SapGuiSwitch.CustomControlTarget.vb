Partial Module SapGuiSwitch

    ''' <summary>
    ''' Runs one text command. inputValues(1) picks the member, inputValues(2) names the target for
    ''' GetObject, and the later slots carry the arguments.
    ''' </summary>
    Public Function callISapCustomControlTarget(ByVal inputValues As String()) As String

        ' If the code is not numeric, CInt throws. If the array is shorter than a case reads, an
        ' IndexOutOfRangeException is raised. Neither is caught here.
        Select Case CInt(inputValues(1))

            Case 1 'SetFocus
                GetObject(inputValues(2)).SetFocus()
                Return "0"

            ' inputValues(4) goes through ValueOf before the call, unlike the plain string
            ' arguments in most other cases.
            Case 2 'Visualize(Boolean, Variant)
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), _
                                                        ValueOf(inputValues(4)))
            Case 3 'Visualize(Boolean)
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))

            ' Only two arguments are passed, so any later optional argument keeps its default.
            Case 4 'FindById(String, Boolean = False, Boolean = True)
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), _
                                                                    ValueOf(inputValues(4))))
            Case 5 'FindById(String)
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))

            ' Both strings pass through unconverted, and any optional third argument keeps its
            ' default.
            Case 6 'FindByName(String, String, Boolean = False)
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), _
                                                                      inputValues(4)))
            ' The second argument must be numeric text. CInt rounds halves to even, so "2.5"
            ' becomes 2 and "3.5" becomes 4.
            Case 7 'FindByNameEx(String)
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), _
                                                                        CInt(inputValues(4))))
            Case 8 'FindAllByName(String, String, Boolean = False)
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), _
                                                                         inputValues(4)))
            Case 9 'FindAllByNameEx(String)
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), _
                                                                           CInt(inputValues(4))))

                'ISapCustomControl properties:
            Case 10  'Name (read-only); String, 247
                Return GetObject(inputValues(2)).[Name]
            Case 11 'Name (write-only); String, 247
                ' A setter assigns the new value to the property. It answers "0"
                ' only once that assignment returns without throwing.
                GetObject(inputValues(2)).[Name] = inputValues(3)
                Return "0"

            Case 12  'Type (read-only); String, 247
                Return GetObject(inputValues(2)).[Type]
            Case 13 'Type (write-only); String, 247
                GetObject(inputValues(2)).[Type] = inputValues(3)
                Return "0"

            Case 14  'TypeAsNumber (read-only); Integer, 247
                ' Integer and Boolean reads are converted to the String return type, so a width
                ' comes back as text such as "120" and a flag as "True" or "False".
                Return GetObject(inputValues(2)).[TypeAsNumber]
            Case 15 'TypeAsNumber (write-only); Integer, 247
                GetObject(inputValues(2)).[TypeAsNumber] = CInt(inputValues(3))
                Return "0"

            Case 16  'ContainerType (read-only); Boolean, 247
                Return GetObject(inputValues(2)).[ContainerType]
            Case 17 'ContainerType (write-only); Boolean, 247
                ' CBool accepts "True" or "False" in any letter case, and numeric text where "0"
                ' gives False and any other number gives True. Any other text throws.
                GetObject(inputValues(2)).[ContainerType] = CBool(inputValues(3))
                Return "0"

            Case 18  'Id (read-only); String, 247
                Return GetObject(inputValues(2)).[Id]
            Case 19 'Id (write-only); String, 247
                GetObject(inputValues(2)).[Id] = inputValues(3)
                Return "0"

            Case 20  'Parent (read-only); ISapCustomControl, 247
                ' Object-valued results go through PutObject, so the caller gets a handle rather
                ' than the object itself.
                Return PutObject(GetObject(inputValues(2)).[Parent])

            Case 21  'Text (read-only); String, 247
                Return GetObject(inputValues(2)).[Text]
            Case 22 'Text (write-only); String, 247
                GetObject(inputValues(2)).[Text] = inputValues(3)
                Return "0"

            Case 23  'Width (read-only); Integer, 247
                Return GetObject(inputValues(2)).[Width]
            Case 24 'Width (write-only); Integer, 247
                GetObject(inputValues(2)).[Width] = CInt(inputValues(3))
                Return "0"

            Case 25  'Height (read-only); Integer, 247
                Return GetObject(inputValues(2)).[Height]
            Case 26 'Height (write-only); Integer, 247
                GetObject(inputValues(2)).[Height] = CInt(inputValues(3))
                Return "0"

            Case 27  'ScreenLeft (read-only); Integer, 247
                Return GetObject(inputValues(2)).[ScreenLeft]
            Case 28 'ScreenLeft (write-only); Integer, 247
                GetObject(inputValues(2)).[ScreenLeft] = CInt(inputValues(3))
                Return "0"

            Case 29  'ScreenTop (read-only); Integer, 247
                Return GetObject(inputValues(2)).[ScreenTop]
            Case 30 'ScreenTop (write-only); Integer, 247
                GetObject(inputValues(2)).[ScreenTop] = CInt(inputValues(3))
                Return "0"

            Case 31  'Tooltip (read-only); String, 247
                Return GetObject(inputValues(2)).[Tooltip]
            Case 32 'Tooltip (write-only); String, 247
                GetObject(inputValues(2)).[Tooltip] = inputValues(3)
                Return "0"

            Case 33  'Changeable (read-only); Boolean, 8521
                Return GetObject(inputValues(2)).[Changeable]
            Case 34 'Changeable (write-only); Boolean, 8521
                GetObject(inputValues(2)).[Changeable] = CBool(inputValues(3))
                Return "0"

            Case 35  'Modified (read-only); Boolean, 247
                Return GetObject(inputValues(2)).[Modified]
            Case 36 'Modified (write-only); Boolean, 247
                GetObject(inputValues(2)).[Modified] = CBool(inputValues(3))
                Return "0"

            Case 37  'IconName (read-only); String, 8521
                Return GetObject(inputValues(2)).[IconName]
            Case 38 'IconName (write-only); String, 8521
                GetObject(inputValues(2)).[IconName] = inputValues(3)
                Return "0"

            Case 39  'AccTooltip (read-only); String, 8521
                Return GetObject(inputValues(2)).[AccTooltip]
            Case 40 'AccTooltip (write-only); String, 8521
                GetObject(inputValues(2)).[AccTooltip] = inputValues(3)
                Return "0"

            Case 41  'AccLabelCollection (read-only); ISapCustomControlCollection, 8521
                Return PutObject(GetObject(inputValues(2)).[AccLabelCollection])

            Case 42  'AccText (read-only); String, 8521
                Return GetObject(inputValues(2)).[AccText]
            Case 43 'AccText (write-only); String, 8521
                GetObject(inputValues(2)).[AccText] = inputValues(3)
                Return "0"

            Case 44  'AccTextOnRequest (read-only); String, 8521
                Return GetObject(inputValues(2)).[AccTextOnRequest]
            Case 45 'AccTextOnRequest (write-only); String, 8521
                GetObject(inputValues(2)).[AccTextOnRequest] = inputValues(3)
                Return "0"

            Case 46  'ParentFrame (read-only); ISapCustomControl, 8521
                Return PutObject(GetObject(inputValues(2)).[ParentFrame])

            Case 47  'Children (read-only); ISapCustomControlCollection, 8521
                Return PutObject(GetObject(inputValues(2)).[Children])

            ' An unrecognised code also answers "0", the same text a successful setter returns.
            Case Else
                Return "0"
        End Select

    End Function


End Module
