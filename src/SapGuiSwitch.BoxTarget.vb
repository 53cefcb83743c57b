' Runs one operation on a GUI scripting object, chosen by a numeric code, and sends the result
' back as a string. The caller packs the request into a string array. Element 1 is the operation
' code, element 2 is the argument passed to GetObject to reach the target, and elements 3 and 4
' hold any call or property arguments. Because Option Strict is Off, every member access on the
' fetched object is late-bound and resolved only at run time. Object-valued results go through
' PutObject, so only strings come back.
Option Strict Off
Option Explicit On

Partial Module SapGuiSwitch

    '' call ISAPBox methods
    Public Function callISapBoxTarget(ByVal inputValues() As String) As String

        ' Each case reads only the slots it needs, so slots 3 and 4 must exist only for the cases
        ' that use them. A missing slot throws IndexOutOfRangeException, and a non-numeric code
        ' makes CInt throw InvalidCastException.
        Select Case CInt(inputValues(1))

            '' SetFocus
            Case 1
                GetObject(inputValues(2)).SetFocus()
                ' Calls and setters that produce no value answer "0", the same string that Case
                ' Else returns for an unknown code.
                Return "0"

            '' Visualize
            Case 2
                ' The flag must be text that CBool accepts, such as "True" or "False", and ValueOf
                ' converts the fourth slot before the call.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))

            '' Visualize
            Case 3
                ' Same call as case 2 but without the second argument, so slot 4 is not read.
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))

            '' DumpState
            Case 4
                ' DumpState yields an object, so PutObject turns it into the string returned;
                ' Parent, AccLabelCollection and ParentFrame are wrapped the same way.
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))

            '' Name
            Case 5
                Return GetObject(inputValues(2)).Name

            '' Name=
            Case 6
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"

            '' Type
            Case 7
                Return GetObject(inputValues(2)).Type

            '' Type=
            Case 8
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"

            '' TypeAsNumber
            Case 9
                Return GetObject(inputValues(2)).TypeAsNumber

            '' TypeAsNumber=
            Case 10
                ' CInt rounds halves to even, so "2.5" sets 2 and "3.5" sets 4.
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"

            '' ContainerType
            Case 11
                Return GetObject(inputValues(2)).ContainerType

            '' ContainerType=
            Case 12
                ' CBool on text accepts "True" or "False" in any case; other non-numeric text
                ' throws InvalidCastException.
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"

            '' Id
            Case 13
                Return GetObject(inputValues(2)).Id

            '' Id=
            Case 14
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"

            '' Parent
            Case 15
                Return PutObject(GetObject(inputValues(2)).Parent)

            '' Text
            Case 16
                Return GetObject(inputValues(2)).Text

            '' Text=
            Case 17
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"

            '' Width
            Case 18
                ' The numeric getter result is converted to String on return, so a width of 120
                ' comes back as "120".
                Return GetObject(inputValues(2)).Width

            '' Width=
            Case 19
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"

            '' Height
            Case 20
                Return GetObject(inputValues(2)).Height

            '' Height=
            Case 21
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"

            '' ScreenLeft
            Case 22
                Return GetObject(inputValues(2)).ScreenLeft

            '' ScreenLeft=
            Case 23
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"

            '' ScreenTop
            Case 24
                Return GetObject(inputValues(2)).ScreenTop

            '' ScreenTop=
            Case 25
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"

            '' Tooltip
            Case 26
                Return GetObject(inputValues(2)).Tooltip

            '' Tooltip=
            Case 27
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"

            '' Changeable
            Case 28
                ' The Boolean getter result likewise becomes "True" or "False".
                Return GetObject(inputValues(2)).Changeable

            '' Changeable=
            Case 29
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"

            '' Modified
            Case 30
                Return GetObject(inputValues(2)).Modified

            '' Modified=
            Case 31
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"

            '' IconName
            Case 32
                Return GetObject(inputValues(2)).IconName

            '' IconName=
            Case 33
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"

            '' AccTooltip
            Case 34
                Return GetObject(inputValues(2)).AccTooltip

            '' AccTooltip=
            Case 35
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"

            '' AccLabelCollection
            Case 36
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection)

            '' AccText
            Case 37
                Return GetObject(inputValues(2)).AccText

            '' AccText=
            Case 38
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"

            '' AccTextOnRequest
            Case 39
                Return GetObject(inputValues(2)).AccTextOnRequest

            '' AccTextOnRequest=
            Case 40
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"

            '' ParentFrame
            Case 41
                Return PutObject(GetObject(inputValues(2)).ParentFrame)

            ' Codes outside 1 to 41 do nothing and return "0", so the caller cannot tell them
            ' apart from a setter that succeeded.
            Case Else
                Return "0"
        End Select

    End Function

End Module
