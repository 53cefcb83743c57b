' Routes text-edit control requests, which arrive as a string array, to late-bound calls on an
' object. Element 1 picks the operation, element 2 is passed to GetObject to find the target, and
' elements 3 and 4 carry arguments, converted to Int32 or Boolean where an operation needs them.
' Every result goes back as a string. Property reads go through CStr, the two text-part methods
' pass their call's result through, and each action, setter and unknown operation number returns
' "0".
Partial Friend Module SapGuiSwitch


    Public Function callISapTexteditTarget(ByVal inputValues As String()) As String
        ' The array needs at least two elements, or reading index 1 throws. A selector that is not
        ' numeric text fails the Int32 conversion and throws instead of reaching Case Else.
        ' Element 0 is never read here.
        Select Case CType(inputValues(1), Int32)

            Case 1 'SetSelectionIndexes
                ' Both indexes are converted before the call, so {x, "1", id, "3", "7"} calls
                ' SetSelectionIndexes(3, 7) and returns "0". A missing element 4 throws before
                ' anything is called.
                GetObject(inputValues(2)).SetSelectionIndexes(CType(inputValues(3), Int32), CType(inputValues(4), Int32))

                Return "0"

            Case 2 'SetUnprotectedTextPart 
                ' Unlike the plain actions, this returns whatever the call gives back, converted
                ' to String by late binding, rather than a fixed "0".
                Return GetObject(inputValues(2)).SetUnprotectedTextPart(CType(inputValues(3), Int32), inputValues(4))

            Case 3 'DoubleClick 
                GetObject(inputValues(2)).DoubleClick()

                Return "0"

            Case 4 'SingleFileDropped 
                ' Element 3 is passed through as text without any conversion.
                GetObject(inputValues(2)).SingleFileDropped(inputValues(3))

                Return "0"

            Case 5 'MultipleFilesDropped 
                GetObject(inputValues(2)).MultipleFilesDropped()

                Return "0"

            Case 6 'PressF1 
                GetObject(inputValues(2)).PressF1()

                Return "0"

            Case 7 'PressF4 
                GetObject(inputValues(2)).PressF4()

                Return "0"

            Case 8 'ContextMenu 
                GetObject(inputValues(2)).ContextMenu()

                Return "0"

            Case 9 'SelectContextMenuItem 
                GetObject(inputValues(2)).SelectContextMenuItem(inputValues(3))

                Return "0"

            Case 10 'ModifiedStatusChanged 
                ' The flag text goes through CType to Boolean, so "True" and "False" are accepted,
                ' and text that cannot convert throws before the call.
                GetObject(inputValues(2)).ModifiedStatusChanged(CType(inputValues(3), Boolean))

                Return "0"

            Case 11 'GetUnprotectedTextPart 
                ' Element 3 is converted to Int32, and the call's result is converted to String by
                ' late binding.
                Return GetObject(inputValues(2)).GetUnprotectedTextPart(CType(inputValues(3), Int32))

            Case 12 'Name_get 
                ' Getters convert with CStr, so a numeric property comes back as its digits, e.g.
                ' 42 becomes "42", and a Boolean comes back as "True" or "False".
                Return CStr(GetObject(inputValues(2)).Name)

            Case 13 'Name_Set 
                GetObject(inputValues(2)).Name = inputValues(3)

                Return "0"

            Case 14 'Type_get 
                Return CStr(GetObject(inputValues(2)).Type)

            Case 15 'Type_Set 
                GetObject(inputValues(2)).Type = inputValues(3)

                Return "0"

            Case 16 'SubType_get 
                Return CStr(GetObject(inputValues(2)).SubType)

            Case 17 'SubType_Set 
                GetObject(inputValues(2)).SubType = inputValues(3)

                Return "0"

            Case 18 'Id_get 
                Return CStr(GetObject(inputValues(2)).Id)

            Case 19 'Id_Set 
                GetObject(inputValues(2)).Id = inputValues(3)

                Return "0"

            Case 20 'Text_get 
                Return CStr(GetObject(inputValues(2)).Text)

            Case 21 'Text_Set 
                GetObject(inputValues(2)).Text = inputValues(3)

                Return "0"

            Case 22 'Tooltip_get 
                Return CStr(GetObject(inputValues(2)).Tooltip)

            Case 23 'Tooltip_Set 
                GetObject(inputValues(2)).Tooltip = inputValues(3)

                Return "0"

            Case 24 'Changeable_get 
                Return CStr(GetObject(inputValues(2)).Changeable)

            Case 25 'Changeable_Set 
                ' The same Boolean conversion applies here as in case 10.
                GetObject(inputValues(2)).Changeable = CType(inputValues(3), Boolean)

                Return "0"

            Case 26 'FirstVisibleLine_get 
                Return CStr(GetObject(inputValues(2)).FirstVisibleLine)

            Case 27 'FirstVisibleLine_Set 
                ' Element 3 must be integer text, e.g. "5"; other text throws before the property
                ' is assigned.
                GetObject(inputValues(2)).FirstVisibleLine = CType(inputValues(3), Int32)

                Return "0"

            Case 28 'NumberOfUnprotectedTextParts_get 
                Return CStr(GetObject(inputValues(2)).NumberOfUnprotectedTextParts)

            Case 29 'NumberOfUnprotectedTextParts_Set 
                GetObject(inputValues(2)).NumberOfUnprotectedTextParts = CType(inputValues(3), Int32)

                Return "0"

            Case 30 'SelectionIndexStart_get 
                Return CStr(GetObject(inputValues(2)).SelectionIndexStart)

            Case 31 'SelectionIndexStart_Set 
                GetObject(inputValues(2)).SelectionIndexStart = CType(inputValues(3), Int32)

                Return "0"

            Case 32 'SelectionIndexEnd_get 
                Return CStr(GetObject(inputValues(2)).SelectionIndexEnd)

            Case 33 'SelectionIndexEnd_Set 
                GetObject(inputValues(2)).SelectionIndexEnd = CType(inputValues(3), Int32)

                Return "0"

            ' Unknown operation numbers return "0", the same value a successful action returns, so
            ' the result alone cannot tell the two apart.
            Case Else
                Return "0"
        End Select
    End Function


End Module
