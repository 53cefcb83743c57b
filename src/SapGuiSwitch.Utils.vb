' Turns a string array into one call on an object: the second element picks the operation by
' number, the third is passed to GetObject to reach the target, and the rest are that operation's
' arguments. Every path returns a string, so calls that return nothing report "0", and the
' caller's numbering must match the Select Case.
Option Explicit On

Partial Module SapGuiSwitch
#Region "ISapUtils"

    ''' <summary>
    ''' inputValues(0) is never read; the array must reach the highest index the chosen case uses
    ''' (case 1 reads up to inputValues(6), so it needs seven elements), otherwise an
    ''' IndexOutOfRangeException is thrown.
    ''' </summary>
    Public Function callISapUtils(ByVal inputValues() As String) As String

        ' CInt parses the selector text, so "12" picks case 12; non-numeric text throws
        ' InvalidCastException, and a fractional value is rounded to even first, so "2.5" selects
        ' case 2.
        Select Case CInt(inputValues(1))

            Case 1  'SapGuiUtils.ShowMessageBox(String, String, int, int)
                ' The two integer arguments are parsed with CInt too, and whatever ShowMessageBox
                ' returns goes back to the caller as a String.
                Return GetObject(inputValues(2)).ShowMessageBox(inputValues(3), inputValues(4), CInt(inputValues(5)), CInt(inputValues(6)))
            Case 2  'SapGuiUtils.OpenFile(String Filename)
                ' The file name in inputValues(3) is passed on as text, without conversion.
                Return GetObject(inputValues(2)).OpenFile(inputValues(3))
            Case 3  'SapGuiUtils.CloseFile(int FileId)
                ' Cases 3 to 5 take the file id as an integer from inputValues(3) and answer with
                ' a fixed "0", since these calls give nothing back.
                GetObject(inputValues(2)).CloseFile(CInt(inputValues(3)))
                Return "0"
            Case 4  'SapGuiUtils.Write(int FileId, String Text)
                GetObject(inputValues(2)).Write(CInt(inputValues(3)), inputValues(4))
                Return "0"
            Case 5  'SapGuiUtils.WriteLine(int FileId, String Text)
                GetObject(inputValues(2)).WriteLine(CInt(inputValues(3)), inputValues(4))
                Return "0"


            Case 6  'SapGuiUtils.MESSAGE_TYPE_INFORMATION
                ' Even-numbered cases from 6 to 28 read one member and turn it into text with
                ' CStr, so a member holding 2 comes back as "2".
                Return CStr(GetObject(inputValues(2)).MESSAGE_TYPE_INFORMATION)
            Case 7  'SapGuiUtils.MESSAGE_TYPE_INFORMATION(int)
                ' From 7 on, each odd-numbered case assigns one integer to the same member the case
                ' before reads.
                GetObject(inputValues(2)).MESSAGE_TYPE_INFORMATION = CInt(inputValues(3))
                Return "0"
            Case 8  'SapGuiUtils.MESSAGE_TYPE_QUESTION
                Return CStr(GetObject(inputValues(2)).MESSAGE_TYPE_QUESTION)
            Case 9  'SapGuiUtils.MESSAGE_TYPE_QUESTION(int)
                GetObject(inputValues(2)).MESSAGE_TYPE_QUESTION = CInt(inputValues(3))
                Return "0"
            Case 10 'SapGuiUtils.MESSAGE_TYPE_WARNING
                Return CStr(GetObject(inputValues(2)).MESSAGE_TYPE_WARNING)
            Case 11 'SapGuiUtils.MESSAGE_TYPE_WARNING(int)
                GetObject(inputValues(2)).MESSAGE_TYPE_WARNING = CInt(inputValues(3))
                Return "0"
            Case 12 'SapGuiUtils.MESSAGE_TYPE_ERROR
                Return CStr(GetObject(inputValues(2)).MESSAGE_TYPE_ERROR)
            Case 13 'SapGuiUtils.MESSAGE_TYPE_ERROR(int)
                GetObject(inputValues(2)).MESSAGE_TYPE_ERROR = CInt(inputValues(3))
                Return "0"
            Case 14 'SapGuiUtils.MESSAGE_TYPE_PLAIN
                Return CStr(GetObject(inputValues(2)).MESSAGE_TYPE_PLAIN)
            Case 15 'SapGuiUtils.MESSAGE_TYPE_PLAIN(int)
                GetObject(inputValues(2)).MESSAGE_TYPE_PLAIN = CInt(inputValues(3))
                Return "0"

            ' Cases 16 to 21 pair reads and assignments of the MESSAGE_OPTION members in the same
            ' way.
            Case 16 'SapGuiUtils.MESSAGE_OPTION_OK
                Return CStr(GetObject(inputValues(2)).MESSAGE_OPTION_OK)
            Case 17 'SapGuiUtils.MESSAGE_OPTION_OK(int)
                GetObject(inputValues(2)).MESSAGE_OPTION_OK = CInt(inputValues(3))
                Return "0"
            Case 18 'SapGuiUtils.MESSAGE_OPTION_YESNO
                Return CStr(GetObject(inputValues(2)).MESSAGE_OPTION_YESNO)
            Case 19 'SapGuiUtils.MESSAGE_OPTION_YESNO(int)
                GetObject(inputValues(2)).MESSAGE_OPTION_YESNO = CInt(inputValues(3))
                Return "0"
            Case 20 'SapGuiUtils.MESSAGE_OPTION_OKCANCEL
                Return CStr(GetObject(inputValues(2)).MESSAGE_OPTION_OKCANCEL)
            Case 21 'SapGuiUtils.MESSAGE_OPTION_OKCANCEL(int)
                GetObject(inputValues(2)).MESSAGE_OPTION_OKCANCEL = CInt(inputValues(3))
                Return "0"

            ' Cases 22 to 29 do the same for the MESSAGE_RESULT members.
            Case 22 'SapGuiUtils.MESSAGE_RESULT_CANCEL
                Return CStr(GetObject(inputValues(2)).MESSAGE_RESULT_CANCEL)
            Case 23 'SapGuiUtils.MESSAGE_RESULT_CANCEL(int)
                GetObject(inputValues(2)).MESSAGE_RESULT_CANCEL = CInt(inputValues(3))
                Return "0"
            Case 24 'SapGuiUtils.MESSAGE_RESULT_OK
                Return CStr(GetObject(inputValues(2)).MESSAGE_RESULT_OK)
            Case 25 'SapGuiUtils.MESSAGE_RESULT_OK(int)
                GetObject(inputValues(2)).MESSAGE_RESULT_OK = CInt(inputValues(3))
                Return "0"
            Case 26 'SapGuiUtils.MESSAGE_RESULT_YES
                Return CStr(GetObject(inputValues(2)).MESSAGE_RESULT_YES)
            Case 27 'SapGuiUtils.MESSAGE_RESULT_YES(int)
                GetObject(inputValues(2)).MESSAGE_RESULT_YES = CInt(inputValues(3))
                Return "0"
            Case 28 'SapGuiUtils.MESSAGE_RESULT_NO
                Return CStr(GetObject(inputValues(2)).MESSAGE_RESULT_NO)
            Case 29 'SapGuiUtils.MESSAGE_RESULT_NO(int)
                GetObject(inputValues(2)).MESSAGE_RESULT_NO = CInt(inputValues(3))
                Return "0"

        End Select

        ' A selector outside 1 to 29 calls nothing and ends here, and its "0" looks the same as
        ' the "0" from a successful assignment or void call.
        Return "0"
    End Function
#End Region

End Module
