Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Operation 50 calls a member on a stored object. The request holds the tag "0", the operation, a
''' stored reference, the member name and then its arguments. Each reply is a number, "V" and the
''' value, and the number changes with the result's type.
''' </summary>
Public Class DispatchTests

    <Fact>
    Public Sub InvokeMethodGivesTypedReplies()
        Dim text As String = PutObject("abc")
        Assert.Equal("3V3", Dispatch({"0", "50", text, "Length"}))
        Assert.Equal("8VABC", Dispatch({"0", "50", text, "ToUpper"}))
        Assert.Equal("8Vbc", Dispatch({"0", "50", text, "Substring", "1"}))
        ' A Boolean result is written in lower case here, unlike the "True" that the window
        ' handlers return.
        Assert.Equal("11Vtrue", Dispatch({"0", "50", text, "Contains", "b"}))
        Assert.Equal("2V32767", Dispatch({"0", "50", PutObject(CShort(7)), "MaxValue"}))
        ' A result of Nothing gives the bare reply "0", with no "V" part.
        Assert.Equal("0", Dispatch({"0", "50", PutObject(New Object() {Nothing}), "GetValue", "0"}))
        Dim reply As String = Dispatch({"0", "50", text, "GetType"})
        ' A result that is not a plain value is stored. The text after "V" is its reference, and
        ' GetObject turns that back into the same Type object.
        Assert.StartsWith("9V", reply)
        Assert.Same(GetType(String), GetObject(reply.Substring(2)))
    End Sub
End Class

Public Class DispatchCommandTests

    <Fact>
    Public Sub ConfigureGuiWritesThemeAndRendering()
        ' Operation 20 takes a theme name and a rendering number and writes both under the current
        ' user's SAP appearance key.
        Assert.Equal("0", Dispatch({"0", "20", "Belize", "2"}))
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\SAP\General\Appearance")
            Assert.Equal("Belize", key.GetValue("Theme"))
            Assert.Equal(2, key.GetValue("UseSMCRendering"))
        End Using
        ' A non-numeric signature becomes 0 instead of failing the command.
        Assert.Equal("0", Dispatch({"0", "20", "Blue", "x"}))
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\SAP\General\Appearance")
            Assert.Equal(0, key.GetValue("UseSMCRendering"))
        End Using
    End Sub

    <Fact>
    Public Sub StopAndErrorReplies()
        Assert.Equal("stop", Dispatch({"0", "3"}))
        ' Failures come back as a reply starting with EXCEPTION instead of a thrown error: first
        ' an unknown reference, then an operation that is not a number.
        Assert.StartsWith("EXCEPTION", Dispatch({"0", "50", "99999", "Length"}))
        Assert.StartsWith("EXCEPTION", Dispatch({"0", "nine"}))
    End Sub
End Class

Public Class ReferenceTests

    <Fact>
    Public Sub OneObjectKeepsOneNumber()
        Dim obj As New Object()
        Dim ref As String = PutObject(obj)
        Assert.Equal(ref, PutObject(obj))
        Assert.Same(obj, GetObject(ref))
        Assert.NotEqual(ref, PutObject(New Object()))
    End Sub

    <Fact>
    Public Sub FreedNumberIsReused()
        Dim ref As String = PutObject(New Object())
        ' Operation 1 releases a reference. Afterwards its number maps to Nothing, and the next
        ' PutObject hands that number out again.
        Assert.Equal("0", Dispatch({"0", "1", ref}))
        Assert.Null(GetObject(ref))
        Dim other As New Object()
        Assert.Equal(ref, PutObject(other))
        Assert.Same(other, GetObject(ref))
    End Sub

    <Fact>
    Public Sub UnknownAndMalformedReferences()
        Assert.Null(GetObject("99999"))
        ' Releasing an unknown reference does not throw, while a non-numeric reference fails its
        ' conversion.
        DelObject("99999")
        Assert.Throws(Of InvalidCastException)(Function() GetObject("abc"))
    End Sub
End Class

Public Class ValueOfTests

    <Fact>
    Public Sub ConvertsWordsNumbersAndText()
        Assert.Equal(True, ValueOf("true"))
        ' Text that only begins with "true", such as "trueX", still converts to True.
        Assert.Equal(True, ValueOf("trueX"))
        Assert.Equal(False, ValueOf("false"))
        Assert.Null(ValueOf("null"))
        Assert.Null(ValueOf(Nothing))
        Assert.Equal(42, ValueOf("42"))
        Assert.Equal("wnd[0]", ValueOf("wnd[0]"))
    End Sub
End Class
