' Runs one string-encoded command against an object looked up by id, and returns the command's
' result as a string. inputValues(1) picks the operation, inputValues(2) is the id passed to
' SapGuiController.GetObject, and the slots after that carry the operation's arguments in order.
' Operations either invoke a document or event method on that object, or read or write one of its
' properties. Actions and setters all return "0", while getters return the property value
' converted with CStr. Element 0 of the array is never read here.
Option Strict Off
Option Explicit On

Partial Module SapGuiSwitch
    
    ''' <summary>
    ''' Performs a fresh GetObject lookup on every call, so no state is kept between commands. A
    ''' non-numeric operation code or argument makes CInt throw InvalidCastException. An array too
    ''' short for the chosen case throws IndexOutOfRangeException before any call is made.
    ''' Exceptions from GetObject or from the target member are not caught and reach the caller.
    ''' </summary>
    Public Function callISapOfficeIntegration(ByVal inputValues() As String) As String
        
        ' CInt rounds fractional text to the nearest even integer, so "1.5" and "2.5" both select
        ' case 2.
        Select Case CInt(inputValues(1))
            ' Cases 1 to 13 all call CustomEvent with the same three leading arguments: slot 3 as
            ' an integer, slot 4 as raw text, and slot 5 as an integer. Case n then adds 13 − n
            ' more values taken from slot 6 onward. Case 1 therefore adds twelve values, from
            ' slots 6 to 17, and needs an array of at least 18 elements.
            Case 1
                ' Each trailing slot goes through SapGuiController.ValueOf rather than being
                ' passed as raw text. The three leading arguments are converted directly instead.
                SapGuiController.GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), SapGuiController.ValueOf(inputValues(6)), SapGuiController.ValueOf(inputValues(7)), SapGuiController.ValueOf(inputValues(8)), SapGuiController.ValueOf(inputValues(9)), SapGuiController.ValueOf(inputValues(10)), SapGuiController.ValueOf(inputValues(11)), SapGuiController.ValueOf(inputValues(12)), SapGuiController.ValueOf(inputValues(13)), SapGuiController.ValueOf(inputValues(14)), SapGuiController.ValueOf(inputValues(15)), SapGuiController.ValueOf(inputValues(16)), SapGuiController.ValueOf(inputValues(17)))
                Return "0"
            Case 2
                SapGuiController.GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), SapGuiController.ValueOf(inputValues(6)), SapGuiController.ValueOf(inputValues(7)), SapGuiController.ValueOf(inputValues(8)), SapGuiController.ValueOf(inputValues(9)), SapGuiController.ValueOf(inputValues(10)), SapGuiController.ValueOf(inputValues(11)), SapGuiController.ValueOf(inputValues(12)), SapGuiController.ValueOf(inputValues(13)), SapGuiController.ValueOf(inputValues(14)), SapGuiController.ValueOf(inputValues(15)), SapGuiController.ValueOf(inputValues(16)))
                Return "0"
            Case 3
                SapGuiController.GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), SapGuiController.ValueOf(inputValues(6)), SapGuiController.ValueOf(inputValues(7)), SapGuiController.ValueOf(inputValues(8)), SapGuiController.ValueOf(inputValues(9)), SapGuiController.ValueOf(inputValues(10)), SapGuiController.ValueOf(inputValues(11)), SapGuiController.ValueOf(inputValues(12)), SapGuiController.ValueOf(inputValues(13)), SapGuiController.ValueOf(inputValues(14)), SapGuiController.ValueOf(inputValues(15)))
                Return "0"
            Case 4
                SapGuiController.GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), SapGuiController.ValueOf(inputValues(6)), SapGuiController.ValueOf(inputValues(7)), SapGuiController.ValueOf(inputValues(8)), SapGuiController.ValueOf(inputValues(9)), SapGuiController.ValueOf(inputValues(10)), SapGuiController.ValueOf(inputValues(11)), SapGuiController.ValueOf(inputValues(12)), SapGuiController.ValueOf(inputValues(13)), SapGuiController.ValueOf(inputValues(14)))
                Return "0"
            ' Worked example: for case 5, 13 − 5 = 8 values are passed, read from slots 6 to 13.
            ' The array must then hold at least 14 elements.
            Case 5
                SapGuiController.GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), SapGuiController.ValueOf(inputValues(6)), SapGuiController.ValueOf(inputValues(7)), SapGuiController.ValueOf(inputValues(8)), SapGuiController.ValueOf(inputValues(9)), SapGuiController.ValueOf(inputValues(10)), SapGuiController.ValueOf(inputValues(11)), SapGuiController.ValueOf(inputValues(12)), SapGuiController.ValueOf(inputValues(13)))
                Return "0"
            Case 6
                SapGuiController.GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), SapGuiController.ValueOf(inputValues(6)), SapGuiController.ValueOf(inputValues(7)), SapGuiController.ValueOf(inputValues(8)), SapGuiController.ValueOf(inputValues(9)), SapGuiController.ValueOf(inputValues(10)), SapGuiController.ValueOf(inputValues(11)), SapGuiController.ValueOf(inputValues(12)))
                Return "0"
            Case 7
                SapGuiController.GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), SapGuiController.ValueOf(inputValues(6)), SapGuiController.ValueOf(inputValues(7)), SapGuiController.ValueOf(inputValues(8)), SapGuiController.ValueOf(inputValues(9)), SapGuiController.ValueOf(inputValues(10)), SapGuiController.ValueOf(inputValues(11)))
                Return "0"
            Case 8
                SapGuiController.GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), SapGuiController.ValueOf(inputValues(6)), SapGuiController.ValueOf(inputValues(7)), SapGuiController.ValueOf(inputValues(8)), SapGuiController.ValueOf(inputValues(9)), SapGuiController.ValueOf(inputValues(10)))
                Return "0"
            Case 9
                SapGuiController.GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), SapGuiController.ValueOf(inputValues(6)), SapGuiController.ValueOf(inputValues(7)), SapGuiController.ValueOf(inputValues(8)), SapGuiController.ValueOf(inputValues(9)))
                Return "0"
            Case 10
                SapGuiController.GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), SapGuiController.ValueOf(inputValues(6)), SapGuiController.ValueOf(inputValues(7)), SapGuiController.ValueOf(inputValues(8)))
                Return "0"
            Case 11
                SapGuiController.GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), SapGuiController.ValueOf(inputValues(6)), SapGuiController.ValueOf(inputValues(7)))
                Return "0"
            Case 12
                SapGuiController.GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)), SapGuiController.ValueOf(inputValues(6)))
                Return "0"
            ' Case 13 passes only the three leading arguments, so an array of six elements is
            ' enough.
            Case 13
                SapGuiController.GetObject(inputValues(2)).CustomEvent(CInt(inputValues(3)), inputValues(4), CInt(inputValues(5)))
                Return "0"
            ' Slots 4 and 5 go through CBool. The text "True" or "False" converts cleanly; text
            ' that cannot be parsed as a Boolean throws InvalidCastException.
            Case 14
                SapGuiController.GetObject(inputValues(2)).CloseDocument(CInt(inputValues(3)), CBool(inputValues(4)), CBool(inputValues(5)))
                Return "0"
            Case 15
                SapGuiController.GetObject(inputValues(2)).SaveDocument(CInt(inputValues(3)), CBool(inputValues(4)))
                Return "0"
            ' The integer from slot 3 comes before the raw text from slot 4, matching the leading
            ' integer used by cases 14 and 15.
            Case 16
                SapGuiController.GetObject(inputValues(2)).SetDocument(CInt(inputValues(3)), inputValues(4))
                Return "0"
            ' Both arguments are passed through as raw strings, without ValueOf or any conversion.
            Case 17
                SapGuiController.GetObject(inputValues(2)).AppendRow(inputValues(3), inputValues(4))
                Return "0"
            Case 18
                SapGuiController.GetObject(inputValues(2)).RemoveContent(inputValues(3))
                Return "0"
            ' From here, odd codes read a property and the next even code writes the same property
            ' from slot 3. Code 19 reads Name and code 20 writes it, and the pairs follow through
            ' to Changeable at codes 31 and 32.
            Case 19
                Return CStr(SapGuiController.GetObject(inputValues(2)).Name)
            ' Setters pass slot 3 as plain text and return "0", so the caller cannot tell a write
            ' from an unknown code by the result.
            Case 20
                SapGuiController.GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 21
                Return CStr(SapGuiController.GetObject(inputValues(2)).Type)
            Case 22
                SapGuiController.GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case 23
                Return CStr(SapGuiController.GetObject(inputValues(2)).SubType)
            Case 24
                SapGuiController.GetObject(inputValues(2)).SubType = inputValues(3)
                Return "0"
            Case 25
                Return CStr(SapGuiController.GetObject(inputValues(2)).Id)
            Case 26
                SapGuiController.GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            Case 27
                Return CStr(SapGuiController.GetObject(inputValues(2)).Text)
            Case 28
                SapGuiController.GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 29
                Return CStr(SapGuiController.GetObject(inputValues(2)).Tooltip)
            Case 30
                SapGuiController.GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            ' CStr turns a Boolean into "True" or "False", which case 32 can convert back through
            ' CBool.
            Case 31
                Return CStr(SapGuiController.GetObject(inputValues(2)).Changeable)
            Case 32
                SapGuiController.GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            ' Codes outside 1 to 32 do nothing and return "0", the same reply a successful action
            ' gives.
            Case Else
                Return "0"
        End Select

    End Function
End Module
