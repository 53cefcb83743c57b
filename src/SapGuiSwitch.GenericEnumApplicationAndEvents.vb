' Maps string-array requests onto calls against objects kept by SapGuiController. Every function
' reads a numeric selector from inputValues(1). call_Dsapfewse uses that selector to choose a
' member, resolves the target object from the handle text in inputValues(2) through
' SapGuiController.GetObject, and passes later slots as arguments. Object results are handed back
' through SapGuiController.PutObject, other results are turned into text with CStr, and actions or
' assignments reply "0". The other functions parse the selector the same way but return "0"
' whatever its value, and no function here reads inputValues(0).
Partial Friend Module SapGuiSwitch
    ''' <summary>
    ''' Returns "0" for every selector, but CInt still runs first, so a missing inputValues(1) or
    ''' non-numeric text there raises an exception instead of returning.
    ''' </summary>
    Public Function callSapGenericEnumTarget(ByVal inputValues() As String) As String
        Dim id As Integer = CInt(inputValues(1))

        Return "0"
    End Function

    ''' <summary>
    ''' The array must hold every slot the chosen case reads: case 3 reads up to inputValues(5), so
    ''' it needs six entries, while case 17 needs only three.
    ''' </summary>
    Public Function call_Dsapfewse(ByVal inputValues() As String) As String
        Dim id As Integer = CInt(inputValues(1))
        'Switch:
        Select Case id
            ' Cases 1 and 2, 3 to 5 and 6 to 8 call the same member with fewer trailing arguments
            ' each time, so the caller picks the id by how many values it supplies; inputValues(3)
            ' goes in as raw text while later slots pass through SapGuiController.ValueOf.
            Case 1 : Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).FindById(inputValues(3), SapGuiController.ValueOf(inputValues(4))))
            Case 2 : Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).FindById(inputValues(3)))
            ' Example: OpenConnection with only a connection text uses case 5, with one extra
            ' value case 4, and with two extra values case 3.
            Case 3 : Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).OpenConnection(inputValues(3), SapGuiController.ValueOf(inputValues(4)), SapGuiController.ValueOf(inputValues(5))))
            Case 4 : Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).OpenConnection(inputValues(3), SapGuiController.ValueOf(inputValues(4))))
            Case 5 : Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).OpenConnection(inputValues(3)))
            Case 6 : Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).OpenConnectionByConnectionString(inputValues(3), SapGuiController.ValueOf(inputValues(4)), SapGuiController.ValueOf(inputValues(5))))
            Case 7 : Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).OpenConnectionByConnectionString(inputValues(3), SapGuiController.ValueOf(inputValues(4))))
            Case 8 : Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).OpenConnectionByConnectionString(inputValues(3)))
            ' An object result is not returned directly; PutObject turns it into the string the
            ' caller receives.
            Case 9 : Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).CreateGuiCollection())
            ' These results are converted with CStr rather than registered through PutObject, so
            ' the caller gets the member's value as text.
            Case 10 : Return CStr(SapGuiController.GetObject(inputValues(2)).AddHistoryEntry(inputValues(3), inputValues(4)))
            Case 11 : Return CStr(SapGuiController.GetObject(inputValues(2)).DropHistory())
            ' Actions without a result reply "0", the same reply the Case Else gives, so "0" alone
            ' does not show whether the id was recognised.
            Case 12 : SapGuiController.GetObject(inputValues(2)).Quit() : Return "0"
            Case 13 : SapGuiController.GetObject(inputValues(2)).Ignore(CInt(inputValues(3))) : Return "0"
            Case 14 : Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).GetScriptingEngine())
            Case 15 : Return CStr(SapGuiController.GetObject(inputValues(2)).RegisterROT())
            Case 16 : SapGuiController.GetObject(inputValues(2)).RevokeROT() : Return "0"
            ' Most properties have a read id followed directly by a write id, such as 17 reading
            ' Name and 18 assigning inputValues(3) to it; Parent, Children, Connections and Utils
            ' have only a read id.
            Case 17 : Return CStr(SapGuiController.GetObject(inputValues(2)).Name())
            Case 18 : SapGuiController.GetObject(inputValues(2)).Name = inputValues(3) : Return "0"
            Case 19 : Return CStr(SapGuiController.GetObject(inputValues(2)).Type())
            Case 20 : SapGuiController.GetObject(inputValues(2)).Type = inputValues(3) : Return "0"
            Case 21 : Return CStr(SapGuiController.GetObject(inputValues(2)).TypeAsNumber())
            Case 22 : SapGuiController.GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3)) : Return "0"
            Case 23 : Return CStr(SapGuiController.GetObject(inputValues(2)).ContainerType())
            ' CBool accepts "True", "False" or numeric text, so a value read back through CStr by
            ' the paired read case can be written again; any other text raises an exception.
            Case 24 : SapGuiController.GetObject(inputValues(2)).ContainerType = CBool(inputValues(3)) : Return "0"
            Case 25 : Return CStr(SapGuiController.GetObject(inputValues(2)).Id())
            Case 26 : SapGuiController.GetObject(inputValues(2)).Id = inputValues(3) : Return "0"
            Case 27 : Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).Parent())
            Case 28 : Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).Children())
            Case 29 : Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).Connections())
            Case 30 : Return CStr(SapGuiController.GetObject(inputValues(2)).MajorVersion())
            ' Numeric properties are written through CInt, so text outside the Integer range or
            ' non-numeric text raises an exception before the assignment.
            Case 31 : SapGuiController.GetObject(inputValues(2)).MajorVersion = CInt(inputValues(3)) : Return "0"
            Case 32 : Return CStr(SapGuiController.GetObject(inputValues(2)).MinorVersion())
            Case 33 : SapGuiController.GetObject(inputValues(2)).MinorVersion = CInt(inputValues(3)) : Return "0"
            Case 34 : Return CStr(SapGuiController.GetObject(inputValues(2)).Patchlevel())
            Case 35 : SapGuiController.GetObject(inputValues(2)).Patchlevel = CInt(inputValues(3)) : Return "0"
            Case 36 : Return CStr(SapGuiController.GetObject(inputValues(2)).Revision())
            Case 37 : SapGuiController.GetObject(inputValues(2)).Revision = CInt(inputValues(3)) : Return "0"
            Case 38 : Return CStr(SapGuiController.GetObject(inputValues(2)).NewVisualDesign())
            Case 39 : SapGuiController.GetObject(inputValues(2)).NewVisualDesign = CBool(inputValues(3)) : Return "0"
            Case 40 : Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).Utils())
            Case 41 : Return CStr(SapGuiController.GetObject(inputValues(2)).HistoryEnabled())
            Case 42 : SapGuiController.GetObject(inputValues(2)).HistoryEnabled = CBool(inputValues(3)) : Return "0"
            Case 43 : Return CStr(SapGuiController.GetObject(inputValues(2)).ConnectionErrorText())
            Case 44 : SapGuiController.GetObject(inputValues(2)).ConnectionErrorText = inputValues(3) : Return "0"
            Case 45 : Return CStr(SapGuiController.GetObject(inputValues(2)).AllowSystemMessages())
            Case 46 : SapGuiController.GetObject(inputValues(2)).AllowSystemMessages = CBool(inputValues(3)) : Return "0"
            Case 47 : Return SapGuiController.PutObject(SapGuiController.GetObject(inputValues(2)).ActiveSession())
            ' Unlike the other write cases, the new value is resolved with
            ' SapGuiController.ValueOf rather than CInt or CBool, which matches case 47 returning
            ' this property through PutObject.
            Case 48 : SapGuiController.GetObject(inputValues(2)).ActiveSession = SapGuiController.ValueOf(inputValues(3)) : Return "0"
            ' Unknown ids reply "0" without resolving inputValues(2), so no object lookup takes
            ' place.
            Case Else : Return "0"
        End Select
    End Function

    ''' <summary>
    ''' The Select has no cases, so only the CInt parse can affect the outcome; any valid number
    ''' returns "0".
    ''' </summary>
    Public Function call_DsapfewseEvents(ByVal inputValues() As String) As String
        Dim id As Integer = CInt(inputValues(1))
        'Events:
        Select Case id
            'End of Events
        End Select
        Return "0"
    End Function

    ''' <summary>
    ''' Parses the selector and returns "0" for every value.
    ''' </summary>
    Public Function call_DsapfewseEventsAdapter(ByVal inputValues() As String) As String
        Dim id As Integer = CInt(inputValues(1))
        Return "0"
    End Function

    ''' <summary>
    ''' Case 1 has an empty body, so matched and unmatched ids alike fall through to return "0".
    ''' </summary>
    Public Function call_DsapfewseEvents_CreateSessionEvent(ByVal inputValues() As String) As String
        Dim id As Integer = CInt(inputValues(1))
        'Switch:
        Select Case id
            Case 1
        End Select
        Return "0"
    End Function

    Public Function call_DsapfewseEvents_DestroySessionEvent(ByVal inputValues() As String) As String
        Dim id As Integer = CInt(inputValues(1))
        'Switch:
        Select Case id
            Case 1
        End Select
        Return "0"
    End Function

    ''' <summary>
    ''' None of the five cases has a body; the result is "0" for all selectors.
    ''' </summary>
    Public Function call_DsapfewseEvents_ErrorEvent(ByVal inputValues() As String) As String
        Dim id As Integer = CInt(inputValues(1))
        'Switch:
        Select Case id
            Case 1
            Case 2
            Case 3
            Case 4
            Case 5
        End Select
        Return "0"
    End Function

    ''' <summary>
    ''' As with the other event functions, only parsing inputValues(1) can fail; otherwise the reply
    ''' is "0".
    ''' </summary>
    Public Function call_DsapfewseEvents_IgnoreSessionEvent(ByVal inputValues() As String) As String
        Dim id As Integer = CInt(inputValues(1))
        'Switch:
        Select Case id
            Case 1
        End Select
        Return "0"
    End Function

    ''' <summary>
    ''' Same shape as call_DsapfewseEvents: a parsed selector, a Select without cases and a fixed
    ''' "0".
    ''' </summary>
    Public Function call_IControlScriptingEvents(ByVal inputValues() As String) As String
        Dim id As Integer = CInt(inputValues(1))
        'Events:
        Select Case id
            'End of Events
        End Select
        Return "0"
    End Function

    Public Function call_IControlScriptingEventsAdapter(ByVal inputValues() As String) As String
        Dim id As Integer = CInt(inputValues(1))
        Return "0"
    End Function

    ''' <summary>
    ''' The single empty Case 1 leaves "0" as the reply for every selector.
    ''' </summary>
    Public Function call_IControlScriptingEvents_ChangeEvent(ByVal inputValues() As String) As String
        Dim id As Integer = CInt(inputValues(1))
        'Switch:
        Select Case id
            Case 1
        End Select
        Return "0"
    End Function

        ''' <summary>
        ''' Requires inputValues(1) to hold an Integer-convertible value and replies "0" for any of
        ''' them.
        ''' </summary>
        Public Function call_IWebViewer2DScriptingEvents(ByVal inputValues() As String) As String
            Dim id As Integer = CInt(inputValues(1))
            'Events:
            Select Case id
                'End of Events
            End Select
            Return "0"
        End Function

        Public Function call_IWebViewer2DScriptingEventsAdapter(ByVal inputValues() As String) As String
            Dim id As Integer = CInt(inputValues(1))
            Return "0"
        End Function

        ''' <summary>
        ''' Behaves like the 2D variant above: selector parsed, no case taken, "0" returned.
        ''' </summary>
        Public Function call_IWebviewer3DScriptingEvents(ByVal inputValues() As String) As String
            Dim id As Integer = CInt(inputValues(1))
            'Events:
            Select Case id
                'End of Events
            End Select
            Return "0"
        End Function

        ''' <summary>
        ''' Reads only inputValues(1) and always returns "0".
        ''' </summary>
        Public Function call_IWebviewer3DScriptingEventsAdapter(ByVal inputValues() As String) As String
            Dim id As Integer = CInt(inputValues(1))
            Return "0"
        End Function

End Module
