' Dispatches numbered operations from a string array to late-bound members of an object, with one
' function each for a text editor, a 2D viewer and a 3D viewer. In each function, inputValues(1)
' is parsed as the operation number and inputValues(2) is handed to GetObject to find the target.
' Any further entries become the member's arguments through CInt, CBool or ValueOf. Operations 1
' to 16 are numbered the same way in all three functions, so a caller can use those numbers
' whatever the control kind. The reply is a String: a member's result where one is assigned,
' otherwise "0".
Partial Module SapGuiSwitch

    ''' <summary>
    ''' Text editor operations, including line scrolling, selection indexes and unprotected text
    ''' parts. inputValues(0) is never read here, and the array must hold every entry the chosen
    ''' case indexes: case 3 needs at least six, or the indexing throws.
    ''' </summary>
    Public Function callITextEditCtrlScripting(ByVal inputValues() As String) As String
        ' Stays "0" for every case that assigns nothing, so a caller cannot tell a finished action
        ' from an unknown operation by the reply alone.
        Dim returnString As String = "0"

        ' CInt throws InvalidCastException on a non-numeric entry and rounds a fractional one by
        ' banker's rounding, so "2.5" becomes 2 and selects case 2.
        Select Case CInt(inputValues(1))
            Case 1
                GetObject(inputValues(2)).Control(ValueOf(inputValues(3)))
            Case 2
                GetObject(inputValues(2)).Notify(CInt(inputValues(3)), CInt(inputValues(4)))
            Case 3
                GetObject(inputValues(2)).NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), ValueOf(inputValues(5)))
            Case 4
                GetObject(inputValues(2)).NotifyContainerSink(ValueOf(inputValues(3)))
            Case 5
                ' The result is passed through PutObject instead of being returned directly, so
                ' the reply is whatever PutObject gives back rather than the member's own value.
                returnString = PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            Case 6
                returnString = GetObject(inputValues(2)).HitTest(CInt(inputValues(3)), CInt(inputValues(4)))
            Case 7
                returnString = PutObject(GetObject(inputValues(2)).GetRect(inputValues(3)))
            Case 8
                ' A Boolean result becomes the text "True" or "False" when it is assigned to the
                ' String reply.
                returnString = GetObject(inputValues(2)).IsReadOnlyCall(CInt(inputValues(3)))
            Case 9
                returnString = GetObject(inputValues(2)).Name
            Case 10
                returnString = GetObject(inputValues(2)).Type
            Case 11
                returnString = GetObject(inputValues(2)).SubType
            Case 12
                returnString = GetObject(inputValues(2)).Id
            Case 13
                returnString = GetObject(inputValues(2)).Text()
            Case 14
                ' Here the argument is assigned to Text, and nothing is returned, so the reply stays
                ' "0".
                GetObject(inputValues(2)).Text = inputValues(3)
            Case 15
                returnString = GetObject(inputValues(2)).Tooltip()
            Case 16
                returnString = GetObject(inputValues(2)).Changeable
            Case 17
                returnString = GetObject(inputValues(2)).FirstVisibleLine
            Case 18
                ' Same member as case 17, but written. Which of the two runs depends only
                ' on the operation number.
                GetObject(inputValues(2)).FirstVisibleLine = CInt(inputValues(3))
            Case 19
                GetObject(inputValues(2)).SetSelectionIndexes(CInt(inputValues(3)), CInt(inputValues(4)))
            Case 20
                ' Unlike the other calls that change the control, this one keeps its result as the
                ' reply, so the caller gets what SetUnprotectedTextPart returns instead of "0".
                returnString = GetObject(inputValues(2)).SetUnprotectedTextPart(CInt(inputValues(3)), inputValues(4))
            Case 21
                GetObject(inputValues(2)).DoubleClick()
            Case 22
                GetObject(inputValues(2)).SingleFileDropped(inputValues(3))
            Case 23
                GetObject(inputValues(2)).MultipleFilesDropped()
            Case 24
                GetObject(inputValues(2)).PressF1()
            Case 25
                GetObject(inputValues(2)).PressF4()
            Case 26
                GetObject(inputValues(2)).ContextMenu()
            Case 27
                GetObject(inputValues(2)).SelectContextMenuItem(inputValues(3))
            Case 28
                GetObject(inputValues(2)).ModifiedStatusChanged(CBool(inputValues(3)))
            Case 29
                ' The part index comes from inputValues(3); case 30 reads
                ' NumberOfUnprotectedTextParts, how many such parts there are.
                returnString = GetObject(inputValues(2)).GetUnprotectedTextPart(CInt(inputValues(3)))
            Case 30
                returnString = GetObject(inputValues(2)).NumberOfUnprotectedTextParts
            Case 31
                returnString = GetObject(inputValues(2)).SelectionIndexStart
            Case 32
                returnString = GetObject(inputValues(2)).SelectionIndexEnd

            ' An operation number outside 1 to 32 lands here and gives the same "0" as a completed
            ' write.
            Case Else
                returnString = "0"
        End Select

        Return returnString
    End Function

    ''' <summary>
    ''' 2D viewer operations: 1 to 16 match the other two functions, 17 to 22 read and write
    ''' annotation and redlining state, and 23 sends an annotation text request.
    ''' </summary>
    Public Function callIWebViewer2DScripting(ByVal inputValues() As String) As String
        Dim returnString As String = "0"

        Select Case CInt(inputValues(1))
            Case 1
                GetObject(inputValues(2)).Control(ValueOf(inputValues(3)))
            Case 2
                GetObject(inputValues(2)).Notify(CInt(inputValues(3)), CInt(inputValues(4)))
            Case 3
                GetObject(inputValues(2)).NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), ValueOf(inputValues(5)))
            Case 4
                GetObject(inputValues(2)).NotifyContainerSink(ValueOf(inputValues(3)))
            Case 5
                returnString = PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            Case 6
                returnString = GetObject(inputValues(2)).HitTest(CInt(inputValues(3)), CInt(inputValues(4)))
            Case 7
                returnString = PutObject(GetObject(inputValues(2)).GetRect(inputValues(3)))
            Case 8
                returnString = GetObject(inputValues(2)).IsReadOnlyCall(CInt(inputValues(3)))
            Case 9
                returnString = GetObject(inputValues(2)).Name
            Case 10
                returnString = GetObject(inputValues(2)).Type
            Case 11
                returnString = GetObject(inputValues(2)).SubType
            Case 12
                returnString = GetObject(inputValues(2)).Id
            Case 13
                returnString = GetObject(inputValues(2)).Text()
            Case 14
                GetObject(inputValues(2)).Text = inputValues(3)
            Case 15
                returnString = GetObject(inputValues(2)).Tooltip()
            Case 16
                returnString = GetObject(inputValues(2)).Changeable
            Case 17
                ' Pair order differs from the text editor: here 17 writes AnnotationEnabled and 18
                ' reads it, and 19 and 20 follow the same order, while 21 and 22 reverse it with
                ' the read first.
                GetObject(inputValues(2)).AnnotationEnabled = CInt(inputValues(3))
            Case 18
                returnString = GetObject(inputValues(2)).AnnotationEnabled
            Case 19
                GetObject(inputValues(2)).AnnotationMode = CInt(inputValues(3))
            Case 20
                returnString = GetObject(inputValues(2)).AnnotationMode
            Case 21
                returnString = GetObject(inputValues(2)).RedliningStream()
            Case 22
                ' The raw string from inputValues(3) is assigned without conversion, unlike the
                ' CInt-converted annotation values above.
                GetObject(inputValues(2)).RedliningStream = inputValues(3)
            Case 23
                ' The only 2D operation past 16 that calls a method rather than a property;
                ' nothing is assigned, so the reply stays "0".
                GetObject(inputValues(2)).annotationTextRequest(inputValues(3))

            Case Else
                returnString = "0"
        End Select

        Return returnString
    End Function

    ''' <summary>
    ''' 3D viewer operations, limited to the shared numbers 1 to 16; any higher number falls to Case
    ''' Else and returns "0".
    ''' </summary>
    Public Function callIWebViewer3DScripting(ByVal inputValues() As String) As String
        Dim returnString As String = "0"

        Select Case CInt(inputValues(1))
            Case 1
                GetObject(inputValues(2)).Control(ValueOf(inputValues(3)))
            Case 2
                GetObject(inputValues(2)).Notify(CInt(inputValues(3)), CInt(inputValues(4)))
            Case 3
                GetObject(inputValues(2)).NotifyControlEvent(CInt(inputValues(3)), CBool(inputValues(4)), ValueOf(inputValues(5)))
            Case 4
                GetObject(inputValues(2)).NotifyContainerSink(ValueOf(inputValues(3)))
            Case 5
                returnString = PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            Case 6
                returnString = GetObject(inputValues(2)).HitTest(CInt(inputValues(3)), CInt(inputValues(4)))
            Case 7
                returnString = PutObject(GetObject(inputValues(2)).GetRect(inputValues(3)))
            Case 8
                returnString = GetObject(inputValues(2)).IsReadOnlyCall(CInt(inputValues(3)))
            Case 9
                returnString = GetObject(inputValues(2)).Name
            Case 10
                returnString = GetObject(inputValues(2)).Type
            Case 11
                returnString = GetObject(inputValues(2)).SubType
            Case 12
                returnString = GetObject(inputValues(2)).Id
            Case 13
                returnString = GetObject(inputValues(2)).Text()
            Case 14
                GetObject(inputValues(2)).Text = inputValues(3)
            Case 15
                returnString = GetObject(inputValues(2)).Tooltip()
            Case 16
                returnString = GetObject(inputValues(2)).Changeable

            Case Else
                returnString = "0"
        End Select

        Return returnString
    End Function

End Module
