' Drives a Windows Forms test window for a HID device through the native AHid.dll. On load, the
' form loads the DLL from an x64 or Win32 subfolder, initializes it and shows its info text.
' Connect reads the VID, PID, interface and report settings from the text boxes and registers one
' output handle and one input handle. A timer then repeatedly drains input reports into a list and
' refreshes the attach status, while Send writes the parsed output report a chosen number of
' times. All of these share the handle, size and counter fields on the form, so Read, Write and
' Find use whatever the last Connect stored.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Buffer length passed to the DLL for the info and identify calls; arrays declared with it as
    ''' upper bound hold one byte more.
    ''' </summary>
    Const TMP_BUFFER_SIZE As Integer = 1000
    Const MAX_INPUT_LINES As Integer = 100

    Const MAX_REPORT_SIZE As Integer = 64

    ''' <summary>
    ''' Report type codes passed as the last argument of AHid_register, one for each direction.
    ''' </summary>
    Const AHID_REPORT_TYPE_INPUT As Integer = &H00
    Const AHID_REPORT_TYPE_OUTPUT As Integer = &H01

    ''' <summary>
    ''' Only these two return codes are told apart; any other nonzero value counts as failure, or as
    ''' "removed" in Find.
    ''' </summary>
    Const AHID_OK As Integer = 0
    Const AHID_LICENSE_ERROR As Integer = 3


    ''' <summary>
    ''' SetLastError is on so that a failed load can be turned into a Win32Exception carrying the
    ''' system error code.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="LoadLibraryA", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)>
    Private Shared Function LoadLibrary(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpLibFileName As String) As IntPtr
    End Function


    <DllImport("AHid.dll", callingConvention:=CallingConvention.Cdecl)>
    Public Shared Function AHid_init(ByVal parm As Byte()) As Integer
    End Function

    ''' <summary>
    ''' handle is ByRef, so the DLL writes the new handle into OutputHandle or InputHandle, which
    ''' the later read, write, find and deregister calls pass back.
    ''' </summary>
    <DllImport("AHid.dll", callingConvention:=CallingConvention.Cdecl)>
    Public Shared Function AHid_register(ByRef handle As Integer, ByVal vid As Integer, ByVal pid As Integer, ByVal mi As Integer, ByVal reportId As Integer, ByVal reportSize As Integer, ByVal reportType As Integer) As Integer
    End Function

    <DllImport("AHid.dll", callingConvention:=CallingConvention.Cdecl)>
    Public Shared Function AHid_deregister(ByRef handle As Integer) As Integer
    End Function

    <DllImport("AHid.dll", callingConvention:=CallingConvention.Cdecl)>
    Public Shared Function AHid_write(ByVal handle As Integer, ByVal buffer As Byte(), ByVal bytesToWrite As Integer, ByRef bytesWritten As Integer) As Integer
    End Function

    <DllImport("AHid.dll", callingConvention:=CallingConvention.Cdecl)>
    Public Shared Function AHid_read(ByVal handle As Integer, ByVal buffer As Byte(), ByVal bytesToRead As Integer, ByRef bytesRead As Integer) As Integer
    End Function

    <DllImport("AHid.dll", callingConvention:=CallingConvention.Cdecl)>
    Public Shared Function AHid_find(ByVal handle As Integer) As Integer
    End Function

    <DllImport("AHid.dll", callingConvention:=CallingConvention.Cdecl)>
    Public Shared Function AHid_identify(ByVal handle As Integer, ByVal buffer As Byte(), ByVal bufferSize As Integer, ByRef bytesProcessed As Integer) As Integer
    End Function

    <DllImport("AHid.dll", callingConvention:=CallingConvention.Cdecl)>
    Public Shared Function AHid_info(ByVal buffer1 As Byte(), ByVal bufferSize1 As Integer, ByVal buffer2 As Byte(), ByVal bufferSize2 As Integer) As Integer
    End Function
    ''' <summary>
    ''' Each tick drains pending input first and then refreshes the attach status, so both stay
    ''' current without user action.
    ''' </summary>
    Private Sub TimerCallback() Handles Timer1.Tick
        Read()
        Find()

        Return
    End Sub

    Public FindIntervall As Integer = 0
    Public IsConnected As Boolean = False

    Public VID As Integer
    Public PID As Integer
    Public InterfaceID As Integer

    Public GUID As Byte()

    Public OutputHandle As Integer
    Public OutputReportID As Integer
    Public OutputReportSize As Integer
    Public OutputCounter As Integer
    Public OutputBuffer As Byte()

    Public InputHandle As Integer
    Public InputReportID As Integer
    Public InputReportSize As Integer
    Public InputCounter As Integer

    Private Sub LoadUnmanagedDll()

        ' This method uses the Win32 API to load a DLL in an unmanaged way

        Dim pathDll As String = Path.Combine(Application.StartupPath, If(Environment.Is64BitProcess, "x64\", "Win32\"), "AHid.dll")

        ' A zero handle means the load failed. Once AHid.dll is loaded by name here, the later
        ' P/Invoke calls to "AHid.dll" resolve to this already loaded module.
        Dim ret As Long = LoadLibrary(pathDll)

        If ret = 0 Then
            Throw New Win32Exception
        End If

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' ReDim with upper bound TMP_BUFFER_SIZE gives 1001 bytes, and this one array is shared by
        ' every SetGUID call.
        ReDim GUID(TMP_BUFFER_SIZE)

        ' The DLL is loaded before Init so the first AHid call can find it; an exception from this
        ' call leaves Load, outside Init's Try.
        LoadUnmanagedDll()

        Timer1.Start()

        Init()

    End Sub


    Private Sub ButtonConnect_Click(sender As Object, e As EventArgs) Handles ButtonConnect.Click
        Connect()
    End Sub

    Private Sub ButtonSend_Click(sender As Object, e As EventArgs) Handles ButtonSend.Click
        Write()
    End Sub

    Private Sub ButtonReset_Click(sender As Object, e As EventArgs) Handles ButtonReset.Click
        Reset()
    End Sub

    ''' <summary>
    ''' VID and PID are parsed as hexadecimal, the rest as decimal. Output data is space-separated
    ''' hex bytes: with size 4, the text "01 A0 FF" gives 01 A0 FF 00. Tokens past the size are
    ''' skipped, unused bytes stay zero, and CByte throws OverflowException for a token above FF.
    ''' </summary>
    Private Sub ReadValuesFromControls()
        VID = Convert.ToInt32(TextBoxVID.Text, 16)
        PID = Convert.ToInt32(TextBoxPID.Text, 16)
        InterfaceID = Convert.ToInt32(TextBoxInterfaceID.Text, 10)

        OutputReportID = Convert.ToInt32(TextBoxOutputID.Text, 10)
        OutputReportSize = Convert.ToInt32(TextBoxOutputSize.Text, 10)

        InputReportID = Convert.ToInt32(TextBoxInputID.Text, 10)
        InputReportSize = Convert.ToInt32(TextBoxInputSize.Text, 10)

        Dim data As String() = TextBoxOutputData.Text.Split(" "c)

        ' ReDim makes OutputReportSize + 1 elements; Write sends only the first OutputReportSize.
        ReDim OutputBuffer(OutputReportSize)

        Dim i As Integer = 0

        For Each s As String In data

            If i < OutputReportSize Then
                OutputBuffer(i) = CByte(Convert.ToInt32(s, 16))
                i = i + 1
            End If

        Next


    End Sub


    Private Sub Init()

        ' Any exception from the native calls, such as the DLL failing to bind, lands in the
        ' Catch, which shows a message and exits the application.
        Try
            Dim parm As Byte() = System.Text.Encoding.ASCII.GetBytes("")

            Dim r As Integer = AHid_init(parm)

            If r = AHID_OK Then

                Dim systemTag(TMP_BUFFER_SIZE) As Byte

                ' Only the first buffer is supplied; the second is Nothing with size 0.
                Dim r1 As Integer = AHid_info(systemTag, TMP_BUFFER_SIZE, Nothing, 0)

                If r1 = AHID_OK Then
                    ' The whole buffer is decoded, so bytes the DLL left zero appear as NUL
                    ' characters after the text.
                    TextBoxSystemTag.Text = System.Text.Encoding.ASCII.GetString(systemTag)
                Else
                    TextBoxSystemTag.Text = "not available"
                End If

            Else
                TextBoxStatus.Text = "not initialized"
            End If

        Catch
            Dim title As String = "AHid.dll not found!"
            Dim msg As String = "Please put the AHid.dll in your \Debug or \Release folder!"
            MessageBox.Show(msg, title, MessageBoxButtons.OK)
            Application.Exit()
        End Try

    End Sub

    Private Sub SetGUID()

        Dim bytesProcessed As Integer
        ' Identify goes through the output handle and overwrites the shared GUID array; the text
        ' box changes only on success, otherwise the previous text stays.
        Dim res As Integer = AHid_identify(OutputHandle, GUID, TMP_BUFFER_SIZE, bytesProcessed)

        If res = AHID_OK Then
            TextBoxGUID.Text = System.Text.Encoding.ASCII.GetString(GUID)
        End If

    End Sub

    Private Sub Find()

        ' Only the output handle is checked; the input handle's state is not queried.
        Dim r As Integer = AHid_find(OutputHandle)

        If r = AHID_OK Then
            SetGUID()
            TextBoxStatus.Text = "attached"
        Else
            If r = AHID_LICENSE_ERROR Then
                TextBoxStatus.Text = "not initialized"
            Else
                TextBoxStatus.Text = "removed"
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles the connection. Disconnect releases both handles. Connect registers output, then
    ''' input, with the values from the controls, and counts as connected only if both registrations
    ''' succeed.
    ''' </summary>
    Private Sub Connect()

        If IsConnected Then
            AHid_deregister(OutputHandle)
            AHid_deregister(InputHandle)
            ButtonConnect.Text = "Connect"
            TextBoxStatus.Text = "disconnected"
            IsConnected = False
        Else
            ReadValuesFromControls()
            Dim r1 As Integer = AHid_register(OutputHandle, VID, PID, InterfaceID, OutputReportID, OutputReportSize, AHID_REPORT_TYPE_OUTPUT)
            Dim r2 As Integer = AHid_register(InputHandle, VID, PID, InterfaceID, InputReportID, InputReportSize, AHID_REPORT_TYPE_INPUT)
            If r1 = AHID_OK AndAlso r2 = AHID_OK Then
                ButtonConnect.Text = "Disconnect"

                TextBoxStatus.Text = "connected"
                IsConnected = True
            Else
                ' A failed registration leaves IsConnected False; a handle that did register is released.
                If r1 = AHID_OK Then AHid_deregister(OutputHandle)
                If r2 = AHID_OK Then AHid_deregister(InputHandle)
            End If
        End If

        ' Runs in both branches, so the "connected" or "disconnected" text just set is immediately
        ' replaced by Find's attached, removed or not initialized status.
        Find()
    End Sub

    ''' <summary>
    ''' Clears only the counters and the list; the registered handles and the output buffer are
    ''' untouched.
    ''' </summary>
    Private Sub Reset()
        OutputCounter = 0
        InputCounter = 0
        TextBoxOutputCounter.Text = OutputCounter.ToString()
        TextBoxInputCounter.Text = InputCounter.ToString()
        ListBoxInputData.Items.Clear()
    End Sub

    Private Sub Read()

        ' The buffer has InputReportSize + 1 elements, while the formatting loop below shows bytes
        ' 0 to InputReportSize - 1.
        Dim buffer As Byte() = New Byte(InputReportSize) {}
        Dim bytesRead As Integer = 0

        ' Polls up to 100 times per tick; a call that leaves bytesRead at zero adds no line.
        For i = 0 To 99
            AHid_read(InputHandle, buffer, InputReportSize, bytesRead)

            If bytesRead <> 0 Then

                Dim s As String = ""

                ' The clear happens before the increment, when the count is 0, 100, 200 and so on.
                ' Together with Insert(0), the list holds at most 100 lines, newest first.
                If InputCounter Mod MAX_INPUT_LINES = 0 Then
                    ListBoxInputData.Items.Clear()
                End If

                InputCounter = InputCounter + 1

                For j = 0 To InputReportSize - 1
                    s = s & buffer(j).ToString("X02") & " "
                Next j

                TextBoxInputCounter.Text = InputCounter.ToString()
                ListBoxInputData.Items.Insert(0, s)
            End If

        Next i

    End Sub


    Private Sub Write()

        Dim bytesWritten As Integer = 0
        ' Loop count comes from the text box; 0 or a negative value sends nothing, and non-numeric
        ' text makes Convert.ToInt32 throw.
        Dim loops As Integer = Convert.ToInt32(TextBoxOutputLoops.Text, 10)

        For i = 0 To loops - 1
            AHid_write(OutputHandle, OutputBuffer, OutputReportSize, bytesWritten)
            ' The counter grows on every call, whatever AHid_write returns or puts in
            ' bytesWritten.
            OutputCounter = OutputCounter + 1
            TextBoxOutputCounter.Text = OutputCounter.ToString()
        Next i

    End Sub

End Class
