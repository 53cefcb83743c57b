' Translates a string-encoded request into one late-bound call on a main-window object. Element 1
' selects the operation, element 2 is passed to GetObject to obtain the target, and elements 3
' onward carry arguments converted with CInt, CBool or ValueOf. Results that are objects go
' through PutObject, and the function returns whatever PutObject gives back. Plain values are
' returned and converted to String. Calls without a result, setters and unknown operation codes
' return "0". Element 0 is never read, so callers must fill elements 1 and 2 plus every argument
' slot the chosen case reads, or indexing throws IndexOutOfRangeException.
Partial Module SapGuiSwitch
    Function callISapMainWindowTarget(ByVal inputValues() As String) As String

        ' CInt rounds to the nearest integer with ties to even, so "2.5" selects case 2 and "3.5"
        ' selects case 4. A non-numeric code throws InvalidCastException before any object is
        ' looked up.
        Select Case CInt(inputValues(1))
            Case 1
                GetObject(inputValues(2)).SetFocus()
                ' "0" is the fixed reply for operations that produce no value, so a caller cannot
                ' tell these apart from an unknown code by the reply alone.
                callISapMainWindowTarget = "0"

            Case 2
                ' Cases 2 and 3 call the same member; the code chooses whether the fourth element,
                ' passed through ValueOf, is supplied as a second argument.
                callISapMainWindowTarget = GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))

            Case 3
                callISapMainWindowTarget = GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))

            Case 4
                ' Object results are never returned directly; PutObject's return value is what the
                ' caller receives, and it is presumably used as element 2 in later requests.
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))

            Case 5
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))

            Case 6
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))

            Case 7
                ' The Ex variants differ from cases 6 and 8 in that the second argument is
                ' converted with CInt rather than passed as a string.
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))

            Case 8
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))

            Case 9
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))

            Case 10
                ' A Boolean result becomes "True" or "False" through the implicit conversion to
                ' the String return type.
                callISapMainWindowTarget = GetObject(inputValues(2)).IsVKeyAllowed(CInt(inputValues(3)))

            Case 11
                GetObject(inputValues(2)).SendVKey(CInt(inputValues(3)))
                callISapMainWindowTarget = "0"

            Case 12
                ' Each of elements 3 to 6 goes through CInt, so a value outside the Int32 range
                ' throws OverflowException before MoveWindow is called.
                GetObject(inputValues(2)).MoveWindow(CInt(inputValues(3)), CInt(inputValues(4)), CInt(inputValues(5)), CInt(inputValues(6)))
                callISapMainWindowTarget = "0"

            Case 13
                GetObject(inputValues(2)).Iconify()
                callISapMainWindowTarget = "0"

            Case 14
                GetObject(inputValues(2)).Restore()
                callISapMainWindowTarget = "0"

            Case 15
                GetObject(inputValues(2)).Maximize()
                callISapMainWindowTarget = "0"

            Case 16
                ' HardCopy's result is returned as a string; only element 3 is forwarded.
                Return GetObject(inputValues(2)).HardCopy(inputValues(3))

            Case 17
                GetObject(inputValues(2)).Close()
                callISapMainWindowTarget = "0"

            Case 18
                ' Elements 3 and 4 are converted with CInt and element 5 with CBool.
                GetObject(inputValues(2)).ResizeWorkingPane(CInt(inputValues(3)), CInt(inputValues(4)), CBool(inputValues(5)))
                callISapMainWindowTarget = "0"

            Case 19
                ' Elements 3 and 4 are passed unchanged as strings; elements 5 and 6 are converted
                ' with CInt.
                Return GetObject(inputValues(2)).ShowMessageBox(inputValues(3), inputValues(4), CInt(inputValues(5)), CInt(inputValues(6)))

            Case 20
                Return GetObject(inputValues(2)).Name

            Case 21
                ' Setters assign the new value through a late-bound set, resolved when it
                ' runs.
                GetObject(inputValues(2)).Name = inputValues(3)
                callISapMainWindowTarget = "0"

            Case 22
                Return GetObject(inputValues(2)).Type

            Case 23
                GetObject(inputValues(2)).Type = inputValues(3)
                callISapMainWindowTarget = "0"

            Case 24
                Return GetObject(inputValues(2)).TypeAsNumber

            Case 25
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 26
                Return GetObject(inputValues(2)).ContainerType

            Case 27
                ' CBool on a string accepts "True" or "False" in any case, and also numeric text,
                ' where "0" gives False and "1" or "-2" gives True; other text throws
                ' InvalidCastException.
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 28
                Return GetObject(inputValues(2)).Id

            Case 29
                GetObject(inputValues(2)).Id = inputValues(3)
                callISapMainWindowTarget = "0"

            Case 30
                ' Parent is an object, so it is routed through PutObject like the lookup results
                ' in cases 4 to 9.
                Return PutObject(GetObject(inputValues(2)).Parent)

            Case 31
                Return GetObject(inputValues(2)).Width

            Case 32
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 33
                Return GetObject(inputValues(2)).Height

            Case 34
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 35
                Return GetObject(inputValues(2)).ScreenLeft

            Case 36
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 37
                Return GetObject(inputValues(2)).ScreenTop

            Case 38
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 39
                Return GetObject(inputValues(2)).WorkingPaneWidth

            Case 40
                GetObject(inputValues(2)).WorkingPaneWidth = CInt(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 41
                Return GetObject(inputValues(2)).WorkingPaneHeight

            Case 42
                GetObject(inputValues(2)).WorkingPaneHeight = CInt(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 43
                Return GetObject(inputValues(2)).Text

            Case 44
                GetObject(inputValues(2)).Text = inputValues(3)
                callISapMainWindowTarget = "0"

            Case 45
                Return GetObject(inputValues(2)).Tooltip

            Case 46
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                callISapMainWindowTarget = "0"

            Case 47
                Return GetObject(inputValues(2)).Changeable

            Case 48
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 49
                Return GetObject(inputValues(2)).Modified

            Case 50
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 51
                Return GetObject(inputValues(2)).IconName

            Case 52
                GetObject(inputValues(2)).IconName = inputValues(3)
                callISapMainWindowTarget = "0"

            Case 53
                Return GetObject(inputValues(2)).ElementVisualizationMode

            Case 54
                GetObject(inputValues(2)).ElementVisualizationMode = CBool(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 55
                ' The collection of children is handed to PutObject as a single object, not
                ' expanded into separate entries.
                Return PutObject(GetObject(inputValues(2)).Children)

            Case 56
                Return GetObject(inputValues(2)).Iconic

            Case 57
                GetObject(inputValues(2)).Iconic = CBool(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 58
                Return GetObject(inputValues(2)).Handle

            Case 59
                ' The handle value must fit in Int32 because of CInt.
                GetObject(inputValues(2)).Handle = CInt(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 60
                ' Cases 60 and 61 both return a focus object through PutObject; they differ only
                ' in which member is read.
                Return PutObject(GetObject(inputValues(2)).SystemFocus)

            Case 61
                Return PutObject(GetObject(inputValues(2)).GuiFocus)

            Case 62
                Return GetObject(inputValues(2)).ToolbarVisible

            Case 63
                GetObject(inputValues(2)).ToolbarVisible = CBool(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 64
                Return GetObject(inputValues(2)).StatusbarVisible

            Case 65
                GetObject(inputValues(2)).StatusbarVisible = CBool(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 66
                Return GetObject(inputValues(2)).ButtonbarVisible

            Case 67
                GetObject(inputValues(2)).ButtonbarVisible = CBool(inputValues(3))
                callISapMainWindowTarget = "0"

            Case 68
                Return GetObject(inputValues(2)).TitlebarVisible

            Case 69
                GetObject(inputValues(2)).TitlebarVisible = CBool(inputValues(3))
                callISapMainWindowTarget = "0"

            Case Else
                ' Unrecognised codes, including 0 and negatives, fall here and return "0" without
                ' calling GetObject.
                callISapMainWindowTarget = "0"
        End Select
    End Function
End Module
