' Serves table-column calls from string arguments: inputValues(1) is the operation code,
' inputValues(2) names an object resolved by GetObject, and inputValues(3) carries the optional
' argument. From code 3 on, odd codes read a member and the next even code writes the same member.
' Members are resolved late-bound on whatever GetObject returns, and object-valued results go
' through PutObject before being returned.
Partial Module SapGuiSwitch

    Public Function callISapTableColumnTarget(ByVal inputValues() As String) As String
        ' CInt throws on a non-numeric code, so a malformed request fails here rather than falling
        ' to Case Else.
        Select Case CInt(inputValues(1))
            Case 1
                ' Item takes its key through ValueOf, while ElementAt below takes a plain CInt
                ' index.
                Return PutObject(GetObject(inputValues(2)).Item(ValueOf(inputValues(3))))
            Case 2
                Return PutObject(GetObject(inputValues(2)).ElementAt(CInt(inputValues(3))))
            Case 3
                Return PutObject(GetObject(inputValues(2)).NewEnum)
            Case 4
                GetObject(inputValues(2)).NewEnum = ValueOf(inputValues(3))
                Return "0"
            Case 5
                ' Scalar getters return the member directly, so it is implicitly converted to
                ' String.
                Return GetObject(inputValues(2)).Count
            Case 6
                GetObject(inputValues(2)).Count = CInt(inputValues(3))
                Return "0"
            Case 7
                Return GetObject(inputValues(2)).Length
            Case 8
                GetObject(inputValues(2)).Length = CInt(inputValues(3))
                Return "0"
            Case 9
                Return GetObject(inputValues(2)).Type
            Case 10
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 11
                Return GetObject(inputValues(2)).TypeAsNumber
            Case 12
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 13
                Return GetObject(inputValues(2)).Title
            Case 14
                GetObject(inputValues(2)).Title = inputValues(3)
                Return "0"
            Case 15
                Return GetObject(inputValues(2)).Fixed
            Case 16
                ' CBool accepts "True"/"False" or numbers, so "1" sets True and "0" sets False.
                GetObject(inputValues(2)).Fixed = CBool(inputValues(3))
                Return "0"
            Case 17
                Return GetObject(inputValues(2)).Selected
            Case 18
                GetObject(inputValues(2)).Selected = CBool(inputValues(3))
                Return "0"
            Case 19
                Return GetObject(inputValues(2)).Tooltip
            Case 20
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 21
                Return GetObject(inputValues(2)).IconName
            Case 22
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case Else
                ' Unknown codes also return "0", identical to a successful setter.
                Return "0"
        End Select
    End Function

End Module
