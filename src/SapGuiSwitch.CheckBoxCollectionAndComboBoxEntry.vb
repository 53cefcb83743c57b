Partial Module SapGuiSwitch

	''' <summary>
	''' Handles commands for a check box. inputValues(1) is the operation number, inputValues(2) the
	''' object handle and inputValues(3) onward the arguments; no lengths are checked, so a short
	''' array throws IndexOutOfRangeException.
	''' </summary>
	Public Function callISapCheckBoxTarget(ByVal inputValues() As String) As String

		' CInt throws on a non-numeric operation number, so a malformed command fails here before
		' any object is looked up.
		Select Case CInt(inputValues(1))
			Case 1 'setFocus (not really a property in the object model)
				GetObject(inputValues(2)).SetFocus()
				Return "0"
			Case 2 'visualize (not really a property in the object model)
				With GetObject(inputValues(2))
					' Operations 2 and 3 both call Visualize: 2 passes a second argument through
					' ValueOf, while 3 omits it.
					Return .Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))
				End With
			Case 3 'visualize (not really a property in the object model)
				With GetObject(inputValues(2))
					Return .Visualize(CBool(inputValues(3)))
				End With
			Case 4 'dumpState (not really a property in the object model)
				' DumpState returns an object, so the caller gets a new handle from PutObject
				' rather than text.
				Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
			Case 5 'get A Name(string)
				Return (GetObject(inputValues(2)).Name)
			Case 6 'set A Name(string)
				GetObject(inputValues(2)).Name = inputValues(3)
				Return "0"
			Case 7 'get A Type(string)
				Return (GetObject(inputValues(2)).Type)
			Case 8 'set A Type(string)
				GetObject(inputValues(2)).Type = inputValues(3)
				Return "0"
			Case 9 'get A TypeAsNumber(long)
				Return (GetObject(inputValues(2)).TypeAsNumber)
			Case 10 'set A TypeAsNumber(long)
				' CInt limits the value to the Int32 range; a larger number throws
				' OverflowException even though the property is typed long.
				GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
				Return "0"
			Case 11 'get A ContainerType(boolean)
				Return (GetObject(inputValues(2)).ContainerType)
			Case 12 'set A ContainerType(boolean)
				' CBool accepts "True"/"False" or a number, where zero gives False; other text
				' throws InvalidCastException.
				GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
				Return "0"
			Case 13 'get A Id(string)
				Return (GetObject(inputValues(2)).Id)
			Case 14 'set A Id(string)
				GetObject(inputValues(2)).Id = inputValues(3)
				Return "0"
			Case 15 'get A Parent(GuiComponent)
				Return PutObject(GetObject(inputValues(2)).Parent)
			Case 16 'get A Text(string)
				Return (GetObject(inputValues(2)).Text)
			Case 17 'set A Text(string)
				GetObject(inputValues(2)).Text = inputValues(3)
				Return "0"
			Case 18 'get A Width(long)
				Return (GetObject(inputValues(2)).Width)
			Case 19 'set A Width(long)
				GetObject(inputValues(2)).Width = CInt(inputValues(3))
				Return "0"
			Case 20 'get A Height(long)
				Return (GetObject(inputValues(2)).Height)
			Case 21 'set A Height(long)
				GetObject(inputValues(2)).Height = CInt(inputValues(3))
				Return "0"
			Case 22 'get A ScreenLeft(long)
				Return (GetObject(inputValues(2)).ScreenLeft)
			Case 23 'set A ScreenLeft(long)
				GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
				Return "0"
			Case 24 'get A ScreenTop(long)
				Return (GetObject(inputValues(2)).ScreenTop)
			Case 25 'set A ScreenTop(long)
				GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
				Return "0"
			Case 26 'get A Tooltip(string)
				Return (GetObject(inputValues(2)).Tooltip)
			Case 27 'set A Tooltip(string)
				GetObject(inputValues(2)).Tooltip = inputValues(3)
				Return "0"
			Case 28 'get A Changeable(boolean)
				Return (GetObject(inputValues(2)).Changeable)
			Case 29 'set A Changeable(boolean)
				GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
				Return "0"
			Case 30 'get A Modified(boolean)
				Return (GetObject(inputValues(2)).Modified)
			Case 31 'set A Modified(boolean)
				GetObject(inputValues(2)).Modified = CBool(inputValues(3))
				Return "0"
			Case 32 'get A IconName(string)
				Return (GetObject(inputValues(2)).IconName)
			Case 33 'set A IconName(string)
				GetObject(inputValues(2)).IconName = inputValues(3)
				Return "0"
			Case 34 'get A AccTooltip(string)
				Return (GetObject(inputValues(2)).AccTooltip)
			Case 35 'set A AccTooltip(string)
				GetObject(inputValues(2)).AccTooltip = inputValues(3)
				Return "0"
			Case 36 'get A AccLabelCollection(GuiCollection)
				Return PutObject(GetObject(inputValues(2)).AccLabelCollection)
			Case 37 'get A AccText(string)
				Return (GetObject(inputValues(2)).AccText)
			Case 38 'set A AccText(string)
				GetObject(inputValues(2)).AccText = inputValues(3)
				Return "0"
			Case 39 'get A AccTextOnRequest(string)
				Return (GetObject(inputValues(2)).AccTextOnRequest)
			Case 40 'set A AccTextOnRequest(string)
				GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
				Return "0"
			Case 41 'get A ParentFrame(GuiFrameWindow)
				Return PutObject(GetObject(inputValues(2)).ParentFrame)
			Case 42 'get A Selected(boolean)
				Return (GetObject(inputValues(2)).Selected)
			Case 43 'set A Selected(boolean)
				GetObject(inputValues(2)).Selected = CBool(inputValues(3))
				Return "0"
		End Select
		' An unknown operation number also returns "0", the same reply as a successful setter, so
		' a caller cannot tell the two apart.
		Return "0"

	End Function


	''' <summary>
	''' Handles commands for a collection. Object results come back as handles from PutObject, and
	''' scalar results come back as text.
	''' </summary>
	Public Function callISapCollectionTarget(ByVal inputValues() As String) As String

		Select Case CInt(inputValues(1))
			Case 1 'get A Item(GuiComponent)
				Return PutObject(GetObject(inputValues(2)).Item(ValueOf(inputValues(3))))
			Case 2 'get A ElementAt(GuiComponent)
				' ElementAt takes a position converted by CInt, while Item passes its argument
				' through ValueOf.
				Return PutObject(GetObject(inputValues(2)).ElementAt(CInt(inputValues(3))))
			Case 3 'get A NewEnum(IEnumVARIANT)
				Return PutObject(GetObject(inputValues(2)).NewEnum)
			Case 4 'set A NewEnum(IEnumVARIANT)
				GetObject(inputValues(2)).NewEnum = ValueOf(inputValues(3))
				Return "0"
			Case 5 'get A Count(long)
				Return (GetObject(inputValues(2)).Count)
			Case 6 'set A Count(long)
				GetObject(inputValues(2)).Count = CInt(inputValues(3))
				Return "0"
			Case 7 'get A Length(long)
				Return (GetObject(inputValues(2)).Length)
			Case 8 'set A Length(long)
				GetObject(inputValues(2)).Length = CInt(inputValues(3))
				Return "0"
			Case 9 'get A Type(string)
				Return (GetObject(inputValues(2)).Type)
			Case 10 'set A Type(string)
				GetObject(inputValues(2)).Type = inputValues(3)
				Return "0"
			Case 11 'get A TypeAsNumber(long)
				Return (GetObject(inputValues(2)).TypeAsNumber)
			Case 12 'set A TypeAsNumber(long)
				GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
				Return "0"
		End Select
		Return "0"

	End Function


	''' <summary>
	''' Handles commands for a combo box entry, using the same argument layout and the same "0"
	''' reply for setters and unknown operations.
	''' </summary>
	Public Function callISapComboBoxEntryTarget(ByVal inputValues() As String) As String

		Select Case CInt(inputValues(1))
			Case 1 'get A Key(string)
				Return (GetObject(inputValues(2)).Key)
			Case 2 'set A Key(string)
				GetObject(inputValues(2)).Key = inputValues(3)
				Return "0"
			Case 3 'get A Value(string)
				Return (GetObject(inputValues(2)).Value)
			Case 4 'set A Value(string)
				GetObject(inputValues(2)).Value = inputValues(3)
				Return "0"
			Case 5 'get A Pos(long)
				Return (GetObject(inputValues(2)).Pos)
			Case 6 'set A Pos(long)
				GetObject(inputValues(2)).Pos = CInt(inputValues(3))
				Return "0"
		End Select
		Return "0"

	End Function


End Module
