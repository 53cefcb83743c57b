' Dispatches numbered requests, carried as an array of strings, onto a password field object, so
' that a text-based caller can read or change it. Each call resolves the object from a handle
' string through GetObject, then reads a property, writes one, or invokes a method on it by late
' binding. Scalar results are turned into text with CStr, while results that are themselves
' objects are handed to PutObject and its returned string is passed back. Most property pairs come
' as a read code followed by a write code, and writes report "0".
Partial Module SapGuiSwitch

    ''' <summary>
    ''' inputValues(1) holds the operation code, inputValues(2) the handle given to GetObject, and
    ''' inputValues(3) and inputValues(4) any arguments. inputValues(0) is never read here. For
    ''' example, {"x", "19", "h", "300"} sets Width on the object for "h" to 300 and returns "0".
    ''' </summary>
    Function callISapPasswordField(ByVal inputValues() As String) As String
        ' The code is converted with CType, so text that is not an integer, such as "abc", raises
        ' an exception instead of reaching Case Else. An array shorter than two elements fails the
        ' same way.
        Select Case (CType(inputValues(1), Integer))
            Case 1
                GetObject(inputValues(2)).SetFocus()
                Return "0"
            Case 2
                ' The object returned by DumpState is not converted to text here. It goes through
                ' PutObject, so the caller gets whatever string PutObject produces for it.
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            Case 3
                ' Codes 3 and 4 both call Visualize. Code 3 also passes a second argument, taken
                ' from inputValues(4) through ValueOf. Code 4 sends only the flag from
                ' inputValues(3).
                Return CStr(GetObject(inputValues(2)).Visualize(CType(inputValues(3), Boolean), ValueOf(inputValues(4))))
            Case 4
                Return CStr(GetObject(inputValues(2)).Visualize(CType(inputValues(3), Boolean)))
            ' Parent, AccLabelCollection, ParentFrame, LeftLabel and RightLabel return objects, so
            ' each one goes through PutObject rather than CStr.
            Case 5
                Return CStr(GetObject(inputValues(2)).Name())
            Case 6
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 7
                Return CStr(GetObject(inputValues(2)).Type())
            Case 8
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 9
                Return CStr(GetObject(inputValues(2)).TypeAsNumber())
            Case 10
                GetObject(inputValues(2)).TypeAsNumber = CType(inputValues(3), Integer)
                Return "0"
            Case 11
                Return CStr(GetObject(inputValues(2)).ContainerType())
            Case 12
                ' Boolean arguments use CType on the string. "True" and "False" convert directly,
                ' numeric text converts with "0" as False, and other text throws.
                GetObject(inputValues(2)).ContainerType = CType(inputValues(3), Boolean)
                Return "0"
            Case 13
                Return CStr(GetObject(inputValues(2)).Id())
            Case 14
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 15
                Return PutObject(GetObject(inputValues(2)).Parent())
            Case 16
                Return CStr(GetObject(inputValues(2)).Text())
            Case 17
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 18
                ' CStr of a Boolean getter such as Numerical yields "True" or "False", not "1" or
                ' "0".
                Return CStr(GetObject(inputValues(2)).Width())
            Case 19
                GetObject(inputValues(2)).Width = CType(inputValues(3), Integer)
                Return "0"
            Case 20
                Return CStr(GetObject(inputValues(2)).Height())
            Case 21
                GetObject(inputValues(2)).Height = CType(inputValues(3), Integer)
                Return "0"
            Case 22
                Return CStr(GetObject(inputValues(2)).ScreenLeft())
            Case 23
                GetObject(inputValues(2)).ScreenLeft = CType(inputValues(3), Integer)
                Return "0"
            Case 24
                Return CStr(GetObject(inputValues(2)).ScreenTop())
            Case 25
                GetObject(inputValues(2)).ScreenTop = CType(inputValues(3), Integer)
                Return "0"
            Case 26
                Return CStr(GetObject(inputValues(2)).Tooltip())
            Case 27
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 28
                Return CStr(GetObject(inputValues(2)).Changeable())
            Case 29
                GetObject(inputValues(2)).Changeable = CType(inputValues(3), Boolean)
                Return "0"
            Case 30
                Return CStr(GetObject(inputValues(2)).Modified())
            Case 31
                GetObject(inputValues(2)).Modified = CType(inputValues(3), Boolean)
                Return "0"
            Case 32
                Return CStr(GetObject(inputValues(2)).IconName())
            Case 33
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case 34
                Return CStr(GetObject(inputValues(2)).AccTooltip())
            Case 35
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"
            Case 36
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection())
            Case 37
                Return CStr(GetObject(inputValues(2)).AccText())
            Case 38
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"
            Case 39
                Return CStr(GetObject(inputValues(2)).AccTextOnRequest())
            Case 40
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"
            Case 41
                Return PutObject(GetObject(inputValues(2)).ParentFrame())
            Case 42
                Return PutObject(GetObject(inputValues(2)).LeftLabel())
            Case 43
                Return PutObject(GetObject(inputValues(2)).RightLabel())
            Case 44
                Return CStr(GetObject(inputValues(2)).MaxLength())
            Case 45
                GetObject(inputValues(2)).MaxLength = CType(inputValues(3), Integer)
                Return "0"
            Case 46
                Return CStr(GetObject(inputValues(2)).Numerical())
            Case 47
                GetObject(inputValues(2)).Numerical = CType(inputValues(3), Boolean)
                Return "0"
            Case 48
                Return CStr(GetObject(inputValues(2)).CaretPosition())
            Case 49
                ' The caret position is passed on as an Integer. A non-numeric value throws before
                ' the object is touched, but an out-of-range number is left to the object to
                ' handle.
                GetObject(inputValues(2)).CaretPosition = CType(inputValues(3), Integer)
                Return "0"
            Case 50
                Return CStr(GetObject(inputValues(2)).Required())
            Case 51
                GetObject(inputValues(2)).Required = CType(inputValues(3), Boolean)
                Return "0"
            Case 52
                Return CStr(GetObject(inputValues(2)).Highlighted())
            Case 53
                GetObject(inputValues(2)).Highlighted = CType(inputValues(3), Boolean)
                Return "0"
            Case 54
                Return CStr(GetObject(inputValues(2)).IsHotspot())
            Case 55
                GetObject(inputValues(2)).IsHotspot = CType(inputValues(3), Boolean)
                Return "0"
            ' An unknown code does nothing and returns the same "0" that successful setters
            ' return. The caller therefore cannot tell it apart from a write that worked.
            Case Else
                Return "0"
        End Select
    End Function

End Module
