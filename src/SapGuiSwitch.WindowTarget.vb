Partial Module SapGuiSwitch
    ''' <summary>
    ''' Dispatches one window-level operation. inputValues(1) holds the operation number,
    ''' inputValues(2) the name of the stored object, and any arguments follow from index 3. Too few
    ''' tokens for a case throws IndexOutOfRangeException before the member is called. Members are
    ''' looked up on the returned object at run time, so a member the object lacks fails only when
    ''' its case runs.
    ''' </summary>
    Public Function callISapWindowTarget(ByVal inputValues() As String) As String
        ' A non-numeric operation token makes CInt throw. Numbers outside 1 to 60 reach Case Else
        ' and return "0", the same string the operations without a result return on success.
        Select Case CInt(inputValues(1))
            Case 1 'SetFocus()
                GetObject(inputValues(2)).SetFocus()
                ' "0" is the reply for operations that have no return value.
                Return "0"
            Case 2 'Visualize(Visible As Boolean, Scroll As ISapScrollPosition)
                'SapScrollPosition	An abstraction of one dimension (horizontal or vertical) of the scroll bar of a GuiWindow. To access this object use ISapWindowTarget.Scroll.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))
            Case 3 'Visualize(Visible As Boolean)
                ' A Boolean result comes back as "True" or "False" through the implicit conversion
                ' to the String return type.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))
            Case 4 'IsVKeyAllowed(VKey As Integer) As Boolean
                Return GetObject(inputValues(2)).IsVKeyAllowed(CInt(inputValues(3)))
            Case 5 'SendVKey(VKey As Integer, [???] )
                ' Only the key number is passed, so no second argument reaches SendVKey.
                GetObject(inputValues(2)).SendVKey(CInt(inputValues(3)))
                Return "0"
            Case 6 ' FindById(Id As String, Optional ByVal bRaw As Boolean) As ISapWindowTarget
                ' A returned object is stored through PutObject and the caller gets its handle
                ' string, which it can send back as inputValues(2) in later calls.
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))
            Case 7 'FindById(Id As String) As ISapWindowTarget
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))
            Case 8 ' FindByName(Name As String, Type As String, Optional ByVal bRaw As Boolean) As ISapWindowTarget
                ' Only the name and the type are passed, so bRaw keeps the method's default.
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))
            Case 9 ' FindByNameEx(Name As String, Index As Integer, Optional ByVal bRaw As Boolean) As ISapWindowTarget
                ' FindByNameEx takes a numeric index as its second argument, so the fourth token
                ' must convert with CInt.
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 10 ' FindAllByName(Name As String, Type As String, Optional ByVal bRaw As Boolean) As ISapCollection
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))
            Case 11 ' FindAllByNameEx(Name As String, Index As Integer, Optional ByVal bRaw As Boolean) As ISapCollection
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 12 ' MoveWindow(Left As Integer, Top As Integer, Width As Integer, Height As Integer)
                ' Needs four numeric tokens at indices 3 to 6, in the order left, top, width,
                ' height.
                GetObject(inputValues(2)).MoveWindow(CInt(inputValues(3)), CInt(inputValues(4)), CInt(inputValues(5)), CInt(inputValues(6)))
                Return "0"
            Case 13 ' Iconify()
                GetObject(inputValues(2)).Iconify()
                Return "0"
            Case 14 ' Restore()
                GetObject(inputValues(2)).Restore()
                Return "0"
            Case 15 ' Maximize()
                GetObject(inputValues(2)).Maximize()
                Return "0"
            Case 16 ' HardCopy(FileName As String) As String
                Return GetObject(inputValues(2)).HardCopy(inputValues(3))
            Case 17 ' Close()
                'Close the specified window
                GetObject(inputValues(2)).Close()
                Return "0"
            Case 18 ' ShowMessageBox(Text As String, Caption As String, Width As Integer, Height As Integer) As String
                Return GetObject(inputValues(2)).ShowMessageBox(inputValues(3), inputValues(4), CInt(inputValues(5)), CInt(inputValues(6)))
            Case 19 ' Get Name As String
                Return GetObject(inputValues(2)).Name
            Case 20 ' Set Name ( src As String )
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 21 ' Get Type As String
                Return GetObject(inputValues(2)).Type
            Case 22 ' Set Type ( src As String )
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 23 ' Get TypeAsNumber As Integer
                Return GetObject(inputValues(2)).TypeAsNumber
            Case 24 ' Set TypeAsNumber (src As Integer)
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 25 ' Get ContainerType As Boolean
                Return GetObject(inputValues(2)).ContainerType
            Case 26 ' Set ContainerType(src As Boolean)
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 27 ' Get Id As String
                Return GetObject(inputValues(2)).Id
            Case 28 ' Set Id (src As String)
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 29 ' Get Parent As ISapWindowTarget
                Return PutObject(GetObject(inputValues(2)).Parent)
            Case 30 ' Get Width As Long
                Return GetObject(inputValues(2)).Width
            Case 31 ' Set Width (src As Long)
                ' CInt throws OverflowException for values outside the Int32 range, for example
                ' "3000000000", even though the comment gives Width as Long.
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"
            Case 32 ' Get Height As Long
                Return GetObject(inputValues(2)).Height
            Case 33 ' Set Height (src As Long)
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"
            Case 34 ' Get ScreenLeft As Long
                Return GetObject(inputValues(2)).ScreenLeft
            Case 35 ' Set ScreenLeft (src As Long)
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"
            Case 36 ' Get ScreenTop As Long
                Return GetObject(inputValues(2)).ScreenTop
            Case 37 ' Set ScreenTop (src As Long)
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"
            Case 38 ' Get Tooltip As String
                Return GetObject(inputValues(2)).Tooltip
            Case 39 ' Set Tooltip (src As String)
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 40 ' Get WorkingPaneWidth As Long
                Return GetObject(inputValues(2)).WorkingPaneWidth
            Case 41 ' Set WorkingPaneWidth (src As Long)
                GetObject(inputValues(2)).WorkingPaneWidth = CInt(inputValues(3))
                Return "0"
            Case 42 ' Get WorkingPaneHeight As Long
                Return GetObject(inputValues(2)).WorkingPaneHeight
            Case 43 ' Set WorkingPaneHeight (src As Long)
                GetObject(inputValues(2)).WorkingPaneHeight = CInt(inputValues(3))
                Return "0"
            Case 44 ' Get Text As String
                Return GetObject(inputValues(2)).Text
            Case 45 ' Set Text (src As String)
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 46 ' Get Changeable As Boolean
                Return GetObject(inputValues(2)).Changeable
            Case 47 ' Set Changeable (src As Boolean)
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 48 ' Get Modified As Boolean
                Return GetObject(inputValues(2)).Modified
            Case 49 ' Set Modified(src As Boolean)
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"
            Case 50 ' Get IconName As String
                Return GetObject(inputValues(2)).IconName
            Case 51 ' Set IconName(src As String)
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case 52 ' Get ElementVisualizationMode As Boolean
                Return GetObject(inputValues(2)).ElementVisualizationMode
            Case 53 ' Set ElementVisualizationMode(src As Boolean)
                GetObject(inputValues(2)).ElementVisualizationMode = CBool(inputValues(3))
                Return "0"
            Case 54 ' Get Children As ISapCollection
                Return PutObject(GetObject(inputValues(2)).Children)
            Case 55 ' Get Iconic As Boolean
                Return GetObject(inputValues(2)).Iconic
            Case 56 ' Set Iconic (src As Boolean)
                GetObject(inputValues(2)).Iconic = CBool(inputValues(3))
                Return "0"
            Case 57 ' Get Handle As Integer
                Return GetObject(inputValues(2)).Handle
            Case 58 ' Set Handle(src As Integer)
                GetObject(inputValues(2)).Handle = CInt(inputValues(3))
                Return "0"
            Case 59 ' Get SystemFocus As ISapWindowTarget
                Return PutObject(GetObject(inputValues(2)).SystemFocus)
            Case 60 ' Get GuiFocus As ISapGuiFocus
                Return PutObject(GetObject(inputValues(2)).GuiFocus)
            Case Else
                Return "0"
        End Select
    End Function
End Module
