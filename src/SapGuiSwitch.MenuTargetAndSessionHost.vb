' Dispatches string-encoded requests to objects through late binding. Each request is a string
' array: element 1 picks the operation, element 2 names the target resolved by GetObject, and
' later elements carry arguments converted with CInt, CBool or ValueOf. Results go back as
' strings, and "0" marks a finished action. Object results are passed through PutObject, so the
' caller gets a string instead of the object itself. callIGuiSessionHost reads its operation code
' the same way but returns "0" whatever the code.
Option Strict Off
Option Explicit On

Partial Module SapGuiSwitch

    ''' <summary>
    ''' Element 0 is never read here. CInt throws if element 1 is not numeric, and a case that reads
    ''' past the end of a short array raises IndexOutOfRangeException.
    ''' </summary>
    Function callIGuiMenuTarget(ByVal inputValues() As String) As String

        ' With Option Strict Off, members are resolved at run time on whatever GetObject returns,
        ' and scalar results are converted to String on return. For example, a Width of 120
        ' returns "120" and a Changeable of True returns "True".
        Select Case CInt(inputValues(1))
            Case 1
                GetObject(inputValues(2)).SetFocus()
                Return "0"

            Case 2
                ' Cases 2 and 3 call the same member. Case 2 also passes element 4, converted by
                ' ValueOf, as a second argument.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))

            Case 3
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))


                '... item-methods


            Case 4
                ' Cases 4 to 9 differ only in which finder they call and how they convert element
                ' 4. Cases 7 and 9 convert it with CInt, and cases 5 and 6 pass fewer or raw
                ' string arguments. Each result is wrapped by PutObject.
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))

            Case 5
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))

            Case 6
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))

            Case 7
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))

            Case 8
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))

            Case 9
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))

            Case 10
                ' Actions and property setters have no value of their own to return, so they reply
                ' with "0" after the call completes.
                GetObject(inputValues(2)).Select()
                Return "0"

            Case 11
                Return GetObject(inputValues(2)).Name

            Case 12
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"

            Case 13
                Return GetObject(inputValues(2)).Type

            Case 14
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"

            Case 15
                Return GetObject(inputValues(2)).TypeAsNumber

            Case 16
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"

            Case 17
                Return GetObject(inputValues(2)).ContainerType

            Case 18
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"

            Case 19
                Return GetObject(inputValues(2)).Id

            Case 20
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"

            Case 21
                ' Navigating to related objects, as here and in cases 42, 47 and 48, returns a
                ' PutObject string rather than a scalar value.
                Return PutObject(GetObject(inputValues(2)).Parent)

            Case 22
                Return GetObject(inputValues(2)).Text

            Case 23
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"

            Case 24
                Return GetObject(inputValues(2)).Width

            Case 25
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"

            Case 26
                Return GetObject(inputValues(2)).Height

            Case 27
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"

            Case 28
                Return GetObject(inputValues(2)).ScreenLeft

            Case 29
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"

            Case 30
                Return GetObject(inputValues(2)).ScreenTop

            Case 31
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"

            Case 32
                Return GetObject(inputValues(2)).Tooltip

            Case 33
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"

            Case 34
                Return GetObject(inputValues(2)).Changeable

            Case 35
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"

            Case 36
                Return GetObject(inputValues(2)).Modified

            Case 37
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"

            Case 38
                Return GetObject(inputValues(2)).IconName

            Case 39
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"

            Case 40
                Return GetObject(inputValues(2)).AccTooltip

            Case 41
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"

            Case 42
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection)

            Case 43
                Return GetObject(inputValues(2)).AccText

            Case 44
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"

            Case 45
                Return GetObject(inputValues(2)).AccTextOnRequest

            Case 46
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"

            Case 47
                Return PutObject(GetObject(inputValues(2)).ParentFrame)

            Case 48
                Return PutObject(GetObject(inputValues(2)).Children)


                '... default

            Case Else
                ' Unmatched codes, such as 0 or 49, also return "0", so the reply alone does not
                ' separate them from a completed setter.
                Return "0"

        End Select

    End Function


    Function callIGuiSessionHost(ByVal inputValues() As String) As String

        ' CInt still throws if element 1 is not numeric, but the returned value does not depend on
        ' the parsed number.
        Dim rcCaseNumber As Integer : rcCaseNumber = CInt(inputValues(1))

        Return "0"

    End Function

End Module
