' Runs as a TCP client on the local machine that takes commands over zero-terminated UTF-8
' messages and acts on COM objects and the GUI scripting settings in the registry. Main writes
' registry settings, reads the port from its only argument, opens a control connection, and starts
' RunThread on a second connection for each "start" message. RunThread splits each message on
' form-feed characters, passes the fields to SapGuiSwitch.callSwitch, and sends the result back
' with a closing zero byte. COM objects cross the wire as integer handles kept in one shared
' linked list that PutObject, GetObject and DelObject use under a single lock.
Imports Microsoft.Win32
Imports System.Net
Imports System.Net.Sockets

Imports System.Text

Module SapGuiController

    'Constantes para la API
    ' ShowWindow() Commands
    Private Const SW_HIDE As Integer = 0
    Private Const SW_SHOWNORMAL As Integer = 1
    Private Const SW_NORMAL As Integer = 1
    Private Const SW_SHOWMINIMIZED As Integer = 2
    Private Const SW_SHOWMAXIMIZED As Integer = 3
    Private Const SW_MAXIMIZE As Integer = 3
    Private Const SW_SHOWNOACTIVATE As Integer = 4
    Private Const SW_SHOW As Integer = 5
    Private Const SW_MINIMIZE As Integer = 6
    Private Const SW_SHOWMINNOACTIVE As Integer = 7
    Private Const SW_SHOWNA As Integer = 8
    Private Const SW_RESTORE As Integer = 9
    Private Const SW_SHOWDEFAULT As Integer = 10
    Private Const SW_FORCEMINIMIZE As Integer = 11
    Private Const SW_MAX As Integer = 11

    ' SetWindowPos() hwndInsertAfter values
    Private Const HWND_TOP As Integer = 0
    Private Const HWND_BOTTOM As Integer = 1
    Private Const HWND_TOPMOST As Integer = -1
    Private Const HWND_NOTOPMOST As Integer = -2

    ' SetWindowPos() uFlags values
    Private Const SWP_NOSIZE As Integer = &H1
    Private Const SWP_NOMOVE As Integer = &H2
    Private Const SWP_NOZORDER As Integer = &H4
    Private Const SWP_NOREDRAW As Integer = &H8

    Public Declare Function ShowWindow Lib "user32" Alias "ShowWindow" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
    Public Declare Function SetForegroundWindow Lib "user32" Alias "SetForegroundWindow" (ByVal hWnd As Integer) As Integer
    Public Declare Function SetWindowPos Lib "user32" Alias "SetWindowPos" (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Integer

    ''' <summary>
    ''' ReadSocket returns this marker when the peer closes or a receive fails; callers test it with
    ''' StartsWith, so a real message beginning with this text ends the loop in the same way.
    ''' </summary>
    Private Const TERMINATED As String = "_TERMINATED"

    ''' <summary>
    ''' Node of the handle table: ref never changes once given, while obj is set to Nothing by
    ''' DelObject and may later be filled again by PutObject.
    ''' </summary>
    Public Class Element
        Public obj As Object
        Public ref As Integer
        Public nxt As Element
    End Class

    ''' <summary>
    ''' Head of the handle list, newest node first; every access goes through mutex because Main's
    ''' thread and each RunThread thread share it.
    ''' </summary>
    Private lst As Element = Nothing
    Private mutex As Object = New Object()
    ''' <summary>
    ''' Next fresh handle; it starts at 1 and only grows, so handles are positive and are never
    ''' given to two nodes.
    ''' </summary>
    Private counter As Integer = 1
    ''' <summary>
    ''' Default port, replaced in Main by the command-line argument before any connection is made.
    ''' </summary>
    Private port As Integer = 8000

    Private localhost As String = "localhost"

    '
    ' connection methods
    '
    Function GetObject(ByVal str As String) As Object
        ' CInt runs before the lock and throws on text that is not a number; an unknown handle, or
        ' one freed by DelObject, gives Nothing.
        Dim v As Integer = CInt(str)

        SyncLock mutex
            Dim el As Element = lst

            While el IsNot Nothing
                If el.ref = v Then
                    Return el.obj
                End If
                el = el.nxt
            End While
        End SyncLock

        Return Nothing
    End Function

    ''' <summary>
    ''' Objects are matched by reference identity, so registering the same object twice gives back
    ''' its first handle instead of a second one.
    ''' </summary>
    Function PutObject(ByVal obj As Object) As String
        Dim ins As Element = Nothing

        SyncLock mutex
            Dim el As Element = lst
            While el IsNot Nothing
                If (el.obj Is obj) Then
                    Return CStr(el.ref)
                End If
                ' The first emptied node in list order is only remembered, not used at once,
                ' because the scan must finish to rule out an existing handle for this object.
                ' Example: handles 1, 2 and 3 exist and 2 was deleted; a new object gets "2" and
                ' counter stays at 4.
                If (el.obj Is Nothing) And (ins Is Nothing) Then
                    ins = el
                End If
                el = el.nxt
            End While
            If ins IsNot Nothing Then
                ins.obj = obj
                Return CStr(ins.ref)
            End If
            el = New Element
            el.obj = obj
            el.ref = counter
            counter += 1
            el.nxt = lst
            lst = el
            Return CStr(el.ref)
        End SyncLock
    End Function

    ''' <summary>
    ''' Deleting only clears obj and keeps the node, so the list never shrinks and the number can be
    ''' reused; an unknown handle changes nothing.
    ''' </summary>
    Sub DelObject(ByVal str As String)
        Dim el As Element
        Dim ref As Integer

        SyncLock mutex
            el = lst
            ref = CInt(str)
            While el IsNot Nothing
                If el.ref = ref Then
                    el.obj = Nothing
                End If
                el = el.nxt
            End While
        End SyncLock
    End Sub

    '
    ' Return variant
    '
    Function ValueOf(ByVal str As String) As Object
        ' Checks run in this order and use prefixes, so "trueish" becomes True and "nullable"
        ' becomes Nothing; text CInt accepts, such as "42", becomes an Integer, and anything else,
        ' such as "abc", comes back as the same string.
        If str Is Nothing Then
            Return Nothing
        End If

        If str.StartsWith("true") Then
            Return True
        End If

        If str.StartsWith("false") Then
            Return False
        End If

        If str.StartsWith("null") Then
            Return Nothing
        End If

        Try
            Return CInt(str)
        Catch ex As Exception
        End Try

        Return str
    End Function

    ''' <summary>
    ''' Each variant is written as a COM VARIANT type number, the letter V, then the value: 11
    ''' Boolean, 3 Integer, 2 Short, 8 String, 9 object handle, so BoolVariant(True) gives
    ''' "11Vtrue".
    ''' </summary>
    Function BoolVariant(ByVal v As Boolean) As String
        Return "11V" + CStr(v).ToLower
    End Function

    Function IntVariant(ByVal v As Integer) As String
        Return "3V" + CStr(v)
    End Function

    Function ShortVariant(ByVal v As Short) As String
        Return "2V" + CStr(v)
    End Function

    Function StringVariant(ByVal v As String) As String
        Return "8V" + v
    End Function

    Function DispatchVariant(ByVal obj As Object) As String
        ' The object is registered first and its handle number, for example "9V5", is what crosses
        ' the wire.
        Return "9V" + PutObject(obj)
    End Function
    '
    ' Dispatch call
    '
    Function Dispatch(ByVal inputValues As String()) As String
        ' Field 1 picks the command and field 2 usually holds a handle; codes not handled here
        ' fall through to SapGuiSwitch.InvokeMethod with the whole array, and any exception,
        ' including a late-bound call on the Nothing returned for an unknown handle, becomes
        ' "EXCEPTION" plus the message.
        Try
            Select Case CInt(inputValues(1))
                Case 0 'Sapgui.ScriptingCtrl.1
                    Dim obj As Object
                    obj = CreateObject("Sapgui.ScriptingCtrl.1")
                    Return PutObject(obj)
                Case 1 'dispose
                    DelObject(inputValues(2))
                    Return "0"
                ' Ends the whole process at once, so no reply is sent.
                Case 2 'exit
                    End
                Case 3 ' This message is sent by VBA but not used from RPT
                    ' RunThread closes its connection after sending any reply that starts with
                    ' "stop".
                    Return "stop"
               'here modifications start
                Case 10 'hide sap window
                    Dim hWnd As Long
                    ' The window handle is read late-bound from the active window of the object
                    ' whose handle is in field 2.
                    hWnd = GetObject(inputValues(2)).ActiveWindow.Handle
                    ShowWindow(hWnd, SW_HIDE)
                    Return "0"
                Case 11 'show sap window
                    Dim hWnd As Long
                    hWnd = GetObject(inputValues(2)).ActiveWindow.Handle
                    ShowWindow(hWnd, SW_SHOWNORMAL)
                    Return "0"
                Case 12 'sap window to top
                    Dim hWnd As Long
                    hWnd = GetObject(inputValues(2)).ActiveWindow.Handle
                    ' SWP_NOMOVE Or SWP_NOSIZE equals 3, so the zero position and size are ignored
                    ' and only the Z-order changes; SetForegroundWindow then gives the window
                    ' focus.
                    SetWindowPos(hWnd, HWND_TOP, 0, 0, 0, 0, SWP_NOMOVE Or SWP_NOSIZE)
                    SetForegroundWindow(hWnd)
                    Return "0"
                Case 20 'configure GUI
                    ' Field 3 may be absent or not a number; either failure leaves the signature
                    ' at 0, while field 2 is taken as the theme and the flag is always "On".
                    Dim visualDesignSignature As Integer = 0
                    Try
                        visualDesignSignature = CInt(inputValues(3))
                    Catch ex As Exception
                        visualDesignSignature = 0
                    End Try
                    SetupNewVisualDesign("On", inputValues(2), visualDesignSignature)

                    Return "0"
            End Select
            Return SapGuiSwitch.InvokeMethod(inputValues)
        Catch ex As Exception
            Return "EXCEPTION" + ex.Message
        End Try
    End Function


    ''' <summary>
    ''' Writes the same three values, scripting enabled and the attach and connection warnings off,
    ''' under three registry paths; CreateSubKey opens a key that already exists or creates it.
    ''' </summary>
    Public Sub SetupSapScriptingSecurity()
        Dim regkey As String = "Software\\SAP\\SAPGUI Front\\SAP Frontend Server\\Security"

        '------------------------------------------------------------------------------------------------
        'Setup HKEY_CURRENT_USER\...
        '------------------------------------------------------------------------------------------------
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(regkey)

        'set the values
        key.SetValue("UserScripting", 1)
        key.SetValue("WarnOnAttach", 0)
        key.SetValue("WarnOnConnection", 0)

        'close the key
        key.Close()


        '------------------------------------------------------------------------------------------------
        'Setup HKEY_LOCAL_MACHINE\...
        '------------------------------------------------------------------------------------------------
        key = Registry.CurrentUser.OpenSubKey(regkey, True)

        'create a new subkey or open it if already exists
        If (key Is Nothing) Then
            key = Registry.LocalMachine.CreateSubKey(regkey)
        End If

        'set the values
        key.SetValue("UserScripting", 1)
        key.SetValue("WarnOnAttach", 0)
        key.SetValue("WarnOnConnection", 0)

        'close the key
        key.Close()

        '------------------------------------------------------------------------------------------------
        'Setup HKEY_USERS\...
        '------------------------------------------------------------------------------------------------
        regkey = ".DEFAULT\\SAP\\SAPGUI Front\\SAP Frontend Server\\Security"
        key = Registry.Users.OpenSubKey(regkey, True)

        'create a new subkey or open it if already exists
        If (key Is Nothing) Then
            key = Registry.CurrentUser.CreateSubKey(regkey)
        End If

        'set the values
        key.SetValue("UserScripting", 1)
        key.SetValue("WarnOnAttach", 0)
        key.SetValue("WarnOnConnection", 0)

        'close the key
        key.Close()

    End Sub

    ''' <summary>
    ''' Writes the on/off flag under two keys and the theme and signature under Appearance, opening
    ''' each key for writing and creating it when absent; Main calls this with "Off" at start and
    ''' Dispatch code 20 with "On".
    ''' </summary>
    Public Sub SetupNewVisualDesign(ByVal UseVisualDesign As String, ByVal VisualDesignTheme As String, ByVal VisualDesignSignature As Integer)
        Dim regkey As String

        'HKEY_CURRENT_USER
        regkey = "Software\\SAP\\General\\Applications\\SapGuiController"
        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey(regkey, True)
        If (key Is Nothing) Then
            key = Registry.CurrentUser.CreateSubKey(regkey)
        End If
        key.SetValue("Enjoy", UseVisualDesign)
        key.Close()

        'HKEY_CURRENT_USER
        regkey = "Software\\SAP\\General"
        key = Registry.CurrentUser.OpenSubKey(regkey, True)
        If (key Is Nothing) Then
            key = Registry.CurrentUser.CreateSubKey(regkey)
        End If
        key.SetValue("Active", UseVisualDesign)
        key.Close()

        'HKEY_CURRENT_USER
        regkey = "Software\\SAP\\General\\Appearance"
        key = Registry.CurrentUser.OpenSubKey(regkey, True)
        If (key Is Nothing) Then
            key = Registry.CurrentUser.CreateSubKey(regkey)
        End If
        key.SetValue("UseSMCRendering", VisualDesignSignature)
        key.SetValue("Theme", VisualDesignTheme)

        key.Close()
    End Sub

    '
    ' Connection thread methods with original .NET library Return one connected socket
    '
    Private Function ConnectSocket(ByVal server As String, _
                   ByVal port As Integer) As Socket

        ' Get the DNS host entry 
        Dim ipadr As IPAddress
        Dim hostEntry As IPHostEntry = Nothing

        ' Addresses are tried in the order DNS returns them and the first connected socket is
        ' returned; a refused Connect throws out of this function, and an empty address list gives
        ' Nothing.
        hostEntry = Dns.GetHostByName(server)

        For Each ipadr In hostEntry.AddressList
            ' Try to connect 
            Dim remoteEP As New IPEndPoint(ipadr, port)
            Dim sck As New Socket(remoteEP.AddressFamily, SocketType.Stream, ProtocolType.Tcp)
            sck.Connect(remoteEP)

            ' Make sure we connected  
            If sck.Connected Then
                Return sck
            End If
        Next
        Return Nothing
    End Function


    '
    '   Return a string read  from the sock socket
    '
    '   The rule is the server will send the zero byte to delimit the end of string
    '
    Private Function ReadSocket(ByVal sock As Socket) As String
        Dim acum As New IO.MemoryStream()
        ' VB array bounds are inclusive, so this buffer holds 1025 bytes per Receive.
        Dim bytes As [Byte]() = New [Byte](1024) {}

        Try
            ' Receive returns 0 when the peer closes, which ends the loop and yields TERMINATED,
            ' as does any exception.
            Dim readed As Integer = sock.Receive(bytes, bytes.Length, 0)
            While readed > 0
                ' A message ends only when a zero byte is the last byte of a received chunk,
                ' and that zero is left out of the text. The bytes are decoded together, so a
                ' character split across two chunks stays whole.
                If bytes(readed - 1) = 0 Then
                    acum.Write(bytes, 0, readed - 1)
                    Return Encoding.UTF8.GetString(acum.ToArray())
                End If
                acum.Write(bytes, 0, readed)
                readed = sock.Receive(bytes, bytes.Length, 0)
            End While
        Catch ex As Exception
        End Try
        Return TERMINATED
    End Function

    Sub RunThread()
        ' Each RunThread opens its own connection to the same host and port, apart from the
        ' control connection held by Main.
        Dim sock As Socket = ConnectSocket(localhost, port)

        ' The main loop of message processing
        While True
            Dim msg As String = ReadSocket(sock)

            If msg.StartsWith(TERMINATED) Then
                sock.Close()
                Exit While
            End If

            ' invoke the method
            Dim result As String
            Try
                ' A message such as "a" & vbFormFeed & "b" becomes the two fields "a" and "b";
                ' exceptions are turned into a reply so the loop keeps serving.
                result = SapGuiSwitch.callSwitch(msg.Split(vbFormFeed))
            Catch ex As Exception
                result = "EXCEPTION" + ex.Message
            End Try

            ' send the response
            Dim response As [Byte]() = Encoding.UTF8.GetBytes(result + vbNullChar)
            sock.Send(response, response.Length, 0)

            If (result.StartsWith("stop")) Then
                sock.Close()
                Exit While
            End If
        End While
    End Sub

    '
    ' To be used by the command line mode
    '
    Sub Main(ByVal args() As String)
        'Add a function in order to make ready the VB for using Enjoy, the new iteration of SmartClient
        Call SetupNewVisualDesign("Off", "Enjoy", 0)

        'Inform security for Sapgui Scripting in both the current user and the LOCAL_MACHINE
        SetupSapScriptingSecurity()

        'if the port is not defined in args, is Wrong and
        'you should get the help booklet to be out

        If args.Length = 1 Then
            ' Exactly one argument is taken as the port, and CInt throws if it is not a number;
            ' any other count prints a banner, waits for ENTER and exits.
            port = CInt(args(0))
        Else
            'Wait until the developer press enter
            Console.WriteLine("IBM RPT/SAP SapGuiController 8.1.1 - @(#) $Revision: 1.13 5 $ ")
            Console.WriteLine("Press ENTER to exit...")
            Console.ReadLine()
            End
        End If

        Dim sock As Socket = ConnectSocket(localhost, port)
        Dim thr As Threading.Thread = Nothing

        ' VB main loop
        While True
            Dim msg As String = ReadSocket(sock)


            ' A closed control connection ends the whole process after a one-second pause, taking
            ' any RunThread threads with it.
            If msg.StartsWith(TERMINATED) Then
                sock.Close()
                Threading.Thread.Sleep(1000)
                End
            End If

            ' Every "start" launches another thread with its own connection; thr only keeps the
            ' most recent one.
            If (msg.StartsWith("start")) Then
                thr = New Threading.Thread(AddressOf RunThread)
                thr.Start()
            End If

            If (msg.StartsWith("stop")) Then
                sock.Close()
                Threading.Thread.Sleep(1000)
                End
            End If

        End While

    End Sub

End Module
