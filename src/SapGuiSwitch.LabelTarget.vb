' Runs one numbered operation, taken from a string array, on the object that GetObject returns,
' and gives back the outcome as a string. inputValues(1) selects the operation, inputValues(2)
' identifies the target, and inputValues(3) and (4) carry arguments, so the array must reach the
' highest index the chosen case reads. Most property codes pair a read with a write of the same
' member. Results that are objects go through PutObject, and writes and plain actions return "0".
Partial Module SapGuiSwitch

  Public Function callISapLabelTarget( _
 ByVal inputValues() As String) As String

    ' CType converts the code text to an Integer, so text that is not numeric throws here before
    ' any object is fetched.
    Select Case CType(inputValues(1), Integer)

      Case 1
        GetObject(inputValues(2)).SetFocus()
        ' An action with no value of its own answers "0", the same text that every setter returns.
        Return "0"


      Case 2
        ' Codes 2 and 3 call the same member: code 2 adds a third argument built by ValueOf from
        ' inputValues(4), and code 3 leaves it out and never reads inputValues(4).
        Return GetObject(inputValues(2)).Visualize(CType(inputValues(3), Boolean), ValueOf(inputValues(4)))


      Case 3
        Return GetObject(inputValues(2)).Visualize(CType(inputValues(3), Boolean))


      Case 4
        ' Object results pass through PutObject rather than being returned as they are, so the
        ' caller receives whatever string PutObject produces.
        Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))


      Case 5
        Return GetObject(inputValues(2)).Name


      Case 6
        ' Assigning the member writes it; the matching read is the case before.
        GetObject(inputValues(2)).Name = inputValues(3)
        Return "0"


      Case 7
        Return GetObject(inputValues(2)).Type


      Case 8
        GetObject(inputValues(2)).Type = inputValues(3)
        Return "0"


      Case 9
        Return GetObject(inputValues(2)).TypeAsNumber


      Case 10
        GetObject(inputValues(2)).TypeAsNumber = CType(inputValues(3), Integer)
        Return "0"


      Case 11
        Return GetObject(inputValues(2)).ContainerType


      Case 12
        ' CType from String to Boolean accepts "True" or "False" in any letter case, or numeric
        ' text where any non-zero value means True; any other text throws.
        GetObject(inputValues(2)).ContainerType = CType(inputValues(3), Boolean)
        Return "0"


      Case 13
        Return GetObject(inputValues(2)).Id


      Case 14
        GetObject(inputValues(2)).Id = inputValues(3)
        Return "0"


      Case 15
        Return PutObject(GetObject(inputValues(2)).Parent)


      Case 16
        Return GetObject(inputValues(2)).Text


      Case 17
        GetObject(inputValues(2)).Text = inputValues(3)
        Return "0"


      Case 18
        Return GetObject(inputValues(2)).Width


      Case 19
        ' Example: {x, "19", "lbl", "200"} sets Width to 200 on the object for "lbl" and returns
        ' "0", and code 18 then reads the width back as text.
        GetObject(inputValues(2)).Width = CType(inputValues(3), Integer)
        Return "0"


      Case 20
        Return GetObject(inputValues(2)).Height


      Case 21
        GetObject(inputValues(2)).Height = CType(inputValues(3), Integer)
        Return "0"


      Case 22
        Return GetObject(inputValues(2)).ScreenLeft


      Case 23
        GetObject(inputValues(2)).ScreenLeft = CType(inputValues(3), Integer)
        Return "0"


      Case 24
        Return GetObject(inputValues(2)).ScreenTop


      Case 25
        GetObject(inputValues(2)).ScreenTop = CType(inputValues(3), Integer)
        Return "0"


      Case 26
        Return GetObject(inputValues(2)).Tooltip


      Case 27
        GetObject(inputValues(2)).Tooltip = inputValues(3)
        Return "0"


      Case 28
        Return GetObject(inputValues(2)).Changeable


      Case 29
        GetObject(inputValues(2)).Changeable = CType(inputValues(3), Boolean)
        Return "0"


      Case 30
        Return GetObject(inputValues(2)).Modified


      Case 31
        GetObject(inputValues(2)).Modified = CType(inputValues(3), Boolean)
        Return "0"


      Case 32
        Return GetObject(inputValues(2)).IconName


      Case 33
        GetObject(inputValues(2)).IconName = inputValues(3)
        Return "0"


      Case 34
        Return GetObject(inputValues(2)).AccTooltip


      Case 35
        GetObject(inputValues(2)).AccTooltip = inputValues(3)
        Return "0"


      Case 36
        Return PutObject(GetObject(inputValues(2)).AccLabelCollection)


      Case 37
        Return GetObject(inputValues(2)).AccText


      Case 38
        GetObject(inputValues(2)).AccText = inputValues(3)
        Return "0"


      Case 39
        Return GetObject(inputValues(2)).AccTextOnRequest


      Case 40
        GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
        Return "0"


      Case 41
        Return PutObject(GetObject(inputValues(2)).ParentFrame)


      Case 42
        Return GetObject(inputValues(2)).MaxLength


      Case 43
        GetObject(inputValues(2)).MaxLength = CType(inputValues(3), Integer)
        Return "0"


      Case 44
        Return GetObject(inputValues(2)).Numerical


      Case 45
        GetObject(inputValues(2)).Numerical = CType(inputValues(3), Boolean)
        Return "0"


      Case 46
        Return GetObject(inputValues(2)).CaretPosition


      Case 47
        GetObject(inputValues(2)).CaretPosition = CType(inputValues(3), Integer)
        Return "0"


      Case 48
        Return GetObject(inputValues(2)).Highlighted


      Case 49
        GetObject(inputValues(2)).Highlighted = CType(inputValues(3), Boolean)
        Return "0"


      Case 50
        Return GetObject(inputValues(2)).IsLeftLabel


      Case 51
        GetObject(inputValues(2)).IsLeftLabel = CType(inputValues(3), Boolean)
        Return "0"


      Case 52
        Return GetObject(inputValues(2)).IsRightLabel


      Case 53
        GetObject(inputValues(2)).IsRightLabel = CType(inputValues(3), Boolean)
        Return "0"


      Case 54
        Return GetObject(inputValues(2)).IsHotspot


      Case 55
        GetObject(inputValues(2)).IsHotspot = CType(inputValues(3), Boolean)
        Return "0"
      ' Unknown codes, including 0 and negative numbers, return "0" without touching
      ' inputValues(2), so the caller cannot tell them apart from a successful write.
      Case Else
        Return "0"
    End Select
  End Function

End Module
