' Dispatches one late-bound call on a GUI object, chosen by a numeric operation code, and returns
' the result as a string. Each request is a string array: element 1 holds the code, element 2 a
' reference that GetObject resolves to the target object, and elements 3 and 4 hold arguments.
' Arguments are converted with CInt, CBool or ValueOf before the call. Any result that is itself
' an object is passed through PutObject, so the caller always gets a string back. Plain values are
' converted to text implicitly, and setters and SetFocus answer "0".
Partial Module SapGuiSwitch

    Function callISapTitleBarTarget(ByVal inputValues() As String) As String
        ' The code is converted with CInt, so non-numeric text throws here. The cases come from
        ' three enums and are tested in order, so the first case whose value equals the code is
        ' the one taken.
        Select Case CInt(inputValues(1))
            ' SetFocus has no result, so "0" is the acknowledgement, as it is for every setter
            ' below.
            Case iSapTitleBarTargetFunctions.SetFocus
                GetObject(inputValues(2)).SetFocus()
                Return "0"
            ' This form passes a flag and a ValueOf argument, while Visualize_2 passes only the
            ' flag. CBool accepts "True"/"False" text or numeric text, where nonzero means True.
            Case iSapTitleBarTargetFunctions.Visualize
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)), ValueOf(inputValues(4)))
            Case iSapTitleBarTargetFunctions.Visualize_2
                Return GetObject(inputValues(2)).Visualize(CBool(inputValues(3)))
            ' DumpState yields an object, so it goes through PutObject rather than being converted
            ' to text.
            Case iSapTitleBarTargetFunctions.DumpState_Title
                Return PutObject(GetObject(inputValues(2)).DumpState(inputValues(3)))
            ' The two FindById forms differ only in whether element 4 is sent through ValueOf as a
            ' second argument.
            Case iSapTitleBarTargetFunctions.FindById_Title
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3), ValueOf(inputValues(4))))
            Case iSapTitleBarTargetFunctions.FindById_Title_2
                Return PutObject(GetObject(inputValues(2)).FindById(inputValues(3)))
            Case iSapTitleBarTargetFunctions.FindByName_Title
                Return PutObject(GetObject(inputValues(2)).FindByName(inputValues(3), inputValues(4)))
            ' The Ex searches take the second argument as an integer, while FindByName and
            ' FindAllByName pass element 4 as raw text.
            Case iSapTitleBarTargetFunctions.FindByNameEx_Title
                Return PutObject(GetObject(inputValues(2)).FindByNameEx(inputValues(3), CInt(inputValues(4))))
            Case iSapTitleBarTargetFunctions.FindAllByName_Title
                Return PutObject(GetObject(inputValues(2)).FindAllByName(inputValues(3), inputValues(4)))
            Case iSapTitleBarTargetFunctions.FindAllByNameEx_Title
                Return PutObject(GetObject(inputValues(2)).FindAllByNameEx(inputValues(3), CInt(inputValues(4))))
            ' Properties come in pairs: the _Title case reads the value and returns it as text,
            ' and the _Title_2 case writes inputValues(3).
            Case iSapTitleBarTargetProperties.Name_Title
                Return GetObject(inputValues(2)).Name
            Case iSapTitleBarTargetProperties.Name_Title_2
                ' A setter request needs at least four elements. If element 3 is missing, the
                ' array index throws before the assignment runs.
                GetObject(inputValues(2)).Name = inputValues(3)
                Return "0"
            Case iSapTitleBarTargetProperties.Type_Title
                Return GetObject(inputValues(2)).Type
            Case iSapTitleBarTargetProperties.Type_Title_2
                GetObject(inputValues(2)).Type = inputValues(3)
                Return "0"
            Case iSapTitleBarTargetProperties.TypeAsNumber_Title
                ' A numeric property is returned as its decimal text through implicit conversion.
                Return GetObject(inputValues(2)).TypeAsNumber
            Case iSapTitleBarTargetProperties.TypeAsNumber_Title_2
                GetObject(inputValues(2)).TypeAsNumber = CInt(inputValues(3))
                Return "0"
            Case iSapTitleBarTargetProperties.ContainerType_Title
                Return GetObject(inputValues(2)).ContainerType
            Case iSapTitleBarTargetProperties.ContainerType_Title_2
                GetObject(inputValues(2)).ContainerType = CBool(inputValues(3))
                Return "0"
            Case iSapTitleBarTargetProperties.Id_Title
                Return GetObject(inputValues(2)).Id
            Case iSapTitleBarTargetProperties.Id_Title_2
                GetObject(inputValues(2)).Id = inputValues(3)
                Return "0"
            ' Parent has only a read case, and its object result is returned through PutObject.
            Case iSapTitleBarTargetProperties.Parent_Title
                Return PutObject(GetObject(inputValues(2)).Parent)
            Case iSapTitleBarTargetProperties.Text_Title
                Return GetObject(inputValues(2)).Text
            Case iSapTitleBarTargetProperties.Text_Title_2
                GetObject(inputValues(2)).Text = inputValues(3)
                Return "0"
            Case iSapTitleBarTargetProperties.Width_Title
                Return GetObject(inputValues(2)).Width
            Case iSapTitleBarTargetProperties.Width_Title_2
                ' For example, with element 3 = "120", Width is set to 120 and "0" is returned.
                ' With "12.6", CInt rounds and 13 is stored.
                GetObject(inputValues(2)).Width = CInt(inputValues(3))
                Return "0"
            Case iSapTitleBarTargetProperties.Height_Title
                Return GetObject(inputValues(2)).Height
            Case iSapTitleBarTargetProperties.Height_Title_2
                GetObject(inputValues(2)).Height = CInt(inputValues(3))
                Return "0"
            Case iSapTitleBarTargetProperties.ScreenLeft_Title
                Return GetObject(inputValues(2)).ScreenLeft
            Case iSapTitleBarTargetProperties.ScreenLeft_Title_2
                GetObject(inputValues(2)).ScreenLeft = CInt(inputValues(3))
                Return "0"
            Case iSapTitleBarTargetProperties.ScreenTop_Title
                Return GetObject(inputValues(2)).ScreenTop
            Case iSapTitleBarTargetProperties.ScreenTop_Title_2
                GetObject(inputValues(2)).ScreenTop = CInt(inputValues(3))
                Return "0"
            Case iSapTitleBarTargetProperties.Tooltip_Title
                Return GetObject(inputValues(2)).Tooltip
            Case iSapTitleBarTargetProperties.Tooltip_Title_2
                GetObject(inputValues(2)).Tooltip = inputValues(3)
                Return "0"
            Case iSapTitleBarTargetProperties.Changeable_Title
                ' A Boolean property is returned as "True" or "False".
                Return GetObject(inputValues(2)).Changeable
            Case iSapTitleBarTargetProperties.Changeable_Title_2
                GetObject(inputValues(2)).Changeable = CBool(inputValues(3))
                Return "0"
            Case iSapTitleBarTargetProperties.Modified_Title
                Return GetObject(inputValues(2)).Modified
            Case iSapTitleBarTargetProperties.Modified_Title_2
                GetObject(inputValues(2)).Modified = CBool(inputValues(3))
                Return "0"
            Case iSapTitleBarTargetProperties.IconName_Title
                Return GetObject(inputValues(2)).IconName
            Case iSapTitleBarTargetProperties.IconName_Title_2
                GetObject(inputValues(2)).IconName = inputValues(3)
                Return "0"
            Case iSapTitleBarTargetProperties.AccTooltip_Title
                Return GetObject(inputValues(2)).AccTooltip
            Case iSapTitleBarTargetProperties.AccTooltip_Title_2
                GetObject(inputValues(2)).AccTooltip = inputValues(3)
                Return "0"
            Case iSapTitleBarTargetProperties.AccLabelCollection_Title
                ' The label collection is an object, so PutObject wraps it just like Parent and
                ' ParentFrame.
                Return PutObject(GetObject(inputValues(2)).AccLabelCollection)
            Case iSapTitleBarTargetProperties.AccText_Title
                Return GetObject(inputValues(2)).AccText
            Case iSapTitleBarTargetProperties.AccText_Title_2
                GetObject(inputValues(2)).AccText = inputValues(3)
                Return "0"
            Case iSapTitleBarTargetProperties.AccTextOnRequest_Title
                Return GetObject(inputValues(2)).AccTextOnRequest
            Case iSapTitleBarTargetProperties.AccTextOnRequest_Title_2
                GetObject(inputValues(2)).AccTextOnRequest = inputValues(3)
                Return "0"
            Case iSapTitleBarTargetProperties.ParentFrame_Title
                Return PutObject(GetObject(inputValues(2)).ParentFrame)
            ' Children comes from a separate enum but shares this Select, so its value is compared
            ' against the same code.
            Case iSapTitleBarTargetChildren.Children_Title
                Return PutObject(GetObject(inputValues(2)).Children)
            ' An unknown code also returns "0", so the caller cannot tell it apart from a
            ' successful setter.
            Case Else
                Return "0"
        End Select
    End Function

End Module
