Partial Module SapGuiSwitch

    ''' <summary>
    ''' inputValues(1) is the command number, inputValues(2) names the stored element to act on, and
    ''' inputValues(3) and (4) carry the arguments as text. Every reply is a string: the value, a
    ''' handle from PutObject, or "0".
    ''' </summary>
    Public Function callISapDialogShell(ByVal inputValues() As String) As String

        ' CInt rounds a fractional selector to the nearest even number, so "1.5" and "2.5" both
        ' pick Case 2. Text that is not a number throws before any case runs.
        Select Case CInt(inputValues(1))

            Case 1
                ' SetFocus()
                GetObject(inputValues(2)).SetFocus()
                ' Methods with no result reply "0" after the call has returned.
                Return "0"

            ' Overloads get separate numbers. The one-argument form leaves the partner object out
            ' of the call rather than sending a default.
            Case 2
                ' Visualize(Visualize As Boolean, PartnerObject As Object)
                Return CStr(GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4))))

            Case 3
                ' Visualize(Visualize As Boolean)
                Return CStr(GetObject(inputValues(2)).Visualize(CBool(inputValues(3))))

            ' Found elements are stored through PutObject, and the reply is the handle it returns,
            ' not the element's text. Later commands pass that handle in inputValues(2).
            Case 4
                ' FindById(Id As String, ElementMustExist As Object) As Object
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))

            Case 5
                ' FindById(Id As String) As Object
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))

            Case 6
                ' FindByName(Name As String, Type As String) As Object
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))

            Case 7
                ' FindByNameEx(Name As String, MustBeVisible As Integer) As Object
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))

            ' The whole collection is stored as one object. Its members need their own commands
            ' through the returned handle.
            Case 8
                ' FindAllByName(Name As String, Type As String) As Object
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))

            Case 9
                ' FindAllByNameEx(Name As String, MustBeVisible As Integer) As Object
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))

            Case 10
                ' Close()
                GetObject(inputValues(2)).Close()
                Return "0"

            Case 11
                ' Property Get Name() As String
                Return CStr(GetObject(inputValues(2)).Name)

            ' Setters assign the new value to the late-bound member. The text is
            ' converted first with CInt or CBool where the property is numeric or Boolean, so a
            ' bad value throws before the element is touched.
            Case 12
                ' Property Let Name(Name As String)
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"

            Case 13
                ' Property Get Type() As String
                Return CStr(GetObject(inputValues(2)).Type)

            Case 14
                ' Property Let Type(Type As String)
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"

            Case 15
                ' Property Get TypeAsNumber() As Integer
                Return CStr(GetObject(inputValues(2)).TypeAsNumber)

            Case 16
                ' Property Let TypeAsNumber(TypeAsNumber As Integer)
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"

            Case 17
                ' Property Get ContainerType() As Boolean
                Return CStr(GetObject(inputValues(2)).ContainerType)

            Case 18
                ' Property Let ContainerType(ContainerType As Boolean)
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"

            Case 19
                ' Property Get Id() As String
                Return CStr(GetObject(inputValues(2)).Id)

            Case 20
                ' Property Let Id(Id As String)
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"

            ' Parent, ParentFrame, Children and AccLabelCollection are returned as handles, like
            ' the Find results.
            Case 21
                ' Property Get Parent() As Object
                Return PutObject(GetObject(inputValues(2)).Parent)

            ' CStr turns a Boolean into "True" or "False" and an Integer into its digits. Callers
            ' parse these strings themselves.
            Case 22
                ' Property Get Text() As String
                Return CStr(GetObject(inputValues(2)).Text)

            Case 23
                ' Property Let Text(Text As String)
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"

            Case 24
                ' Property Get Width() As Integer
                Return CStr(GetObject(inputValues(2)).Width)

            Case 25
                ' Property Let Width(Width As Integer)
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"

            Case 26
                ' Property Get Height() As Integer
                Return CStr(GetObject(inputValues(2)).Height)

            Case 27
                ' Property Let Height(Height As Integer)
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"

            Case 28
                ' Property Get ScreenLeft() As Integer
                Return CStr(GetObject(inputValues(2)).ScreenLeft)

            Case 29
                ' Property Let ScreenLeft(ScreenLeft As Integer)
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"

            Case 30
                ' Property Get ScreenTop() As Integer
                Return CStr(GetObject(inputValues(2)).ScreenTop)

            Case 31
                ' Property Let ScreenTop(ScreenTop As Integer)
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"

            Case 32
                ' Property Get Tooltip() As String
                Return CStr(GetObject(inputValues(2)).Tooltip)

            Case 33
                ' Property Let Tooltip(Tooltip As String)
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"

            Case 34
                ' Property Get Changeable() As Boolean
                Return CStr(GetObject(inputValues(2)).Changeable)

            Case 35
                ' Property Let Changeable(Changeable As Boolean)
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"

            Case 36
                ' Property Get Modified() As Boolean
                Return CStr(GetObject(inputValues(2)).Modified)

            Case 37
                ' Property Let Modified(Modified As Boolean)
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"

            Case 38
                ' Property Get IconName() As String
                Return CStr(GetObject(inputValues(2)).IconName)

            Case 39
                ' Property Let IconName(IconName As String)
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"

            Case 40
                ' Property Get AccTooltip() As String
                Return CStr(GetObject(inputValues(2)).AccTooltip)

            Case 41
                ' Property Let AccTooltip(AccTooltip As String)
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"

            Case 42
                ' Property Get AccLabelCollection() As Object
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection)

            Case 43
                ' Property Get AccText() As String
                Return CStr(GetObject(inputValues(2)).AccText)

            Case 44
                ' Property Let AccText(AccText As String)
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"

            Case 45
                ' Property Get AccTextOnRequest() As String
                Return CStr(GetObject(inputValues(2)).AccTextOnRequest)

            Case 46
                ' Property Let AccTextOnRequest(AccTextOnRequest As String)
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"

            Case 47
                ' Property Get ParentFrame() As Object
                Return PutObject(GetObject(inputValues(2)).ParentFrame)

            Case 48
                ' Property Get Children() As Object
                Return PutObject(GetObject(inputValues(2)).Children)

            Case 49
                ' Property Get Title() As String
                Return CStr(GetObject(inputValues(2)).Title)

            Case 50
                ' Property Let Title(Title As String)
                GetObject(inputValues(2)).Title = inputValues(3)
                Return "0"

            Case Else
                ' An unknown command number also returns "0", so the caller gets the same answer
                ' as from a successful call with no result and cannot tell the two apart.
                Return "0" ' Fehler

        End Select

    End Function

End Module
