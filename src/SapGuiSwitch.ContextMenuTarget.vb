Partial Module SapGuiSwitch

    ''' <summary>
    ''' Index 1 holds the mode number, index 2 the object handle, and later indexes the arguments.
    ''' CInt throws on a mode that is not numeric, so no case runs then.
    ''' </summary>
    Function callISapContextMenuTarget(ByVal inputValues() As String) As String
        'CALL_ISAPCONTEXTMENUTARGET##mode##object
        Select Case CInt(inputValues(1))
            Case 1
                '1##object
                getObject(inputValues(2)).SetFocus()
                ' Actions with no result answer "0", so every handled mode returns some text.
                Return "0"
            ' Index 4 is read, so this mode needs at least five elements. CBool takes "True" or
            ' "False" in any letter case, or numeric text where "0" gives False and any other
            ' number True; any other text throws.
            Case 2
                '2##object##Visualize##mode##scope
                Return getObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))
            ' This is the same call with the second argument left out. The array needs only four
            ' elements, and the callee's optional parameter keeps its own default.
            Case 3
                '3##object##Visualize##mode
                Return getObject(inputValues(2)).Visualize(CBool(inputValues(3)))
            ' The found object is not returned itself. It is handed to PutObject, and the text
            ' PutObject gives back is the reply. ValueOf converts index 4 before the call.
            Case 4
                '4##object##FindById##id##scope
                Return PutObject(getObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))
            ' This is the one-argument form of mode 4, so index 4 is never read.
            Case 5
                '5##object##FindById##id
                Return PutObject(getObject(inputValues(2)).FindById(inputValues(3)))
            ' Both the name and the type string are passed through unconverted.
            Case 6
                '6##object##FindByName##name##type
                Return PutObject(getObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))
            ' CInt rounds halves to even, so an index of "2.5" becomes 2 and "3.5" becomes 4. Text
            ' that is not numeric throws before FindByNameEx runs.
            Case 7
                '7##object##FindByNameEx##name##index
                Return PutObject(getObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))
            Case 8
                '8##object##FindAllByName##name##type
                Return PutObject(getObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))
            Case 9
                '9##object##FindAllByNameEx##name##index
                Return PutObject(getObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))
            ' Any result of Select is discarded, like SetFocus in mode 1.
            Case 10
                '10##object##Select
                getObject(inputValues(2)).Select()
                Return "0"
            ' From here on, each readable property is read by one mode and written by the next.
            ' The object-valued reads 21, 42, 47 and 48 have no setter, which shifts the pairing
            ' from odd-then-even to even-then-odd after 21.
            Case 11
                '11##object##Name
                Return getObject(inputValues(2)).Name
            ' The value at index 3 is assigned as given, without trimming or conversion. "0" comes
            ' back only after the assignment returns without throwing.
            Case 12
                '12##object##Name##scope
                getObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case 13
                '13##object##Type
                Return getObject(inputValues(2)).Type
            Case 14
                '14##object##Type##scope
                getObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            ' The function returns String, so a numeric or Boolean property read is converted to
            ' text, giving for example "120" for a number or "True" for a flag.
            Case 15
                '15##object##TypeAsNumber
                Return getObject(inputValues(2)).TypeAsNumber
            ' CInt limits the value to Int32. Text above 2147483647 throws OverflowException
            ' before the property is touched.
            Case 16
                '16##object##TypeAsNumber##scope
                getObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case 17
                '17##object##ContainerType
                Return getObject(inputValues(2)).ContainerType
            Case 18
                '18##object##ContainerType##scope
                getObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case 19
                '19##object##Id
                Return getObject(inputValues(2)).Id
            Case 20
                '20##object##Id##scope
                getObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            ' The comment's scope label aside, only the handle at index 2 is read. Parent goes
            ' through PutObject like the Find results.
            Case 21
                '21##object##Parent##scope
                Return PutObject(getObject(inputValues(2)).Parent)
            Case 22
                '22##object##Text
                Return getObject(inputValues(2)).Text
            Case 23
                '23##object##Text##scope
                getObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case 24
                '24##object##Width
                Return getObject(inputValues(2)).Width
            ' Width, Height, ScreenLeft and ScreenTop all use the same CInt conversion, with the
            ' same rounding and overflow rules as mode 16.
            Case 25
                '25##object##Width##scope
                getObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"
            Case 26
                '26##object##Height
                Return getObject(inputValues(2)).Height
            Case 27
                '27##object##Height##scope
                getObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"
            Case 28
                '28##object##ScreenLeft
                Return getObject(inputValues(2)).ScreenLeft
            Case 29
                '29##object##ScreenLeft##scope
                getObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"
            Case 30
                '30##object##ScreenTop
                Return getObject(inputValues(2)).ScreenTop
            Case 31
                '31##object##ScreenTop##scope
                getObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"
            Case 32
                '32##object##Tooltip
                Return getObject(inputValues(2)).Tooltip
            Case 33
                '33##object##Tooltip##scope
                getObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case 34
                '34##object##Changeable
                Return getObject(inputValues(2)).Changeable
            Case 35
                '35##object##Changeable##scope
                getObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case 36
                '36##object##Modified
                Return getObject(inputValues(2)).Modified
            Case 37
                '37##object##Modified##scope
                getObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"
            Case 38
                '38##object##IconName
                Return getObject(inputValues(2)).IconName
            Case 39
                '39##object##IconName##scope
                getObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case 40
                '40##object##AccTooltip
                Return getObject(inputValues(2)).AccTooltip
            Case 41
                '41##object##AccTooltip##scope
                getObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"
            ' The collection as a whole goes to PutObject, and its items are not expanded here.
            Case 42
                '42##object##AccLabelCollection
                Return PutObject(getObject(inputValues(2)).AccLabelCollection)
            Case 43
                '43##object##AccText
                Return getObject(inputValues(2)).AccText
            Case 44
                '44##object##AccText##scope
                getObject(inputValues(2)).AccText = inputValues(3)
                Return "0"
            Case 45
                '45##object##AccTextOnRequest
                Return getObject(inputValues(2)).AccTextOnRequest
            Case 46
                '46##object##AccTextOnRequest##scope
                getObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"
            Case 47
                '47##object##ParentFrame
                Return PutObject(getObject(inputValues(2)).ParentFrame)
            ' Children is handled like AccLabelCollection: one PutObject call for the entire
            ' collection.
            Case 48
                '48##object##Children
                Return PutObject(getObject(inputValues(2)).Children)
            ' Any mode outside 1 to 48 also answers "0", the same text a finished action gives, so
            ' a caller cannot tell an unknown mode from a successful one.
            Case Else
                ' This path reads only index 1, so an array of just two elements with an unknown
                ' numeric mode returns without throwing.
                Return "0"
        End Select
    End Function

End Module
