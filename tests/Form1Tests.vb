Imports ahid_demo_vb_vs17

' Drives Form1 as a user would, against the AHid.dll stand-in's loopback device AADC:0002.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own Form1, because xUnit builds a new instance of this class for every
    ''' test and disposes it afterwards.
    ''' </summary>
    Private ReadOnly Form As Form1

    Public Sub New()
        ' This is set before the form is created, so the form starts with the device list in
        ' place. AADC:0002 is the vendor and product pair that the GUID check below expects.
        Environment.SetEnvironmentVariable("AHID_DEVICES", "AADC:0002")
        Form = New Form1()
        ' Showing the form makes its buttons visible, which PerformClick needs before it raises
        ' Click.
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub

    Private Function Field(name As String) As Control
        ' Find with True also searches nested containers. Indexing (0) throws if no control has
        ' that name.
        Return Form.Controls.Find(name, True)(0)
    End Function

    Private Sub Click(name As String)
        DirectCast(Field(name), Button).PerformClick()
    End Sub

    ' Pumps the window's messages, so its timer reads and finds, until the condition holds or 5 s pass.
    Private Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(5)
        Do Until condition() OrElse DateTime.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        ' The condition is checked once more after the loop, so a timeout returns False only if it
        ' still fails.
        Return condition()
    End Function

    ' Connects with the given output data, sends it Loops times, waits until all have come back and disconnects.
    Private Sub Exchange(data As String, loops As Integer)
        ' The target counts from the current total, so exchanges within one test add up. For
        ' example, after Exchange("01", 1) the count is 1, and Exchange("02", 2) then waits for 3.
        Dim expected As Integer = Form.InputCounter + loops
        Field("TextBoxOutputData").Text = data
        Field("TextBoxOutputLoops").Text = loops.ToString()
        ' The same button connects here and disconnects on the second click below.
        Click("ButtonConnect")
        Click("ButtonSend")
        Assert.True(WaitFor(Function() Form.InputCounter = expected))
        Click("ButtonConnect")
    End Sub

    Private Function Lines() As String()
        Return DirectCast(Field("ListBoxInputData"), ListBox).Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub StartShowsTheLibrarysSystemTag()
        Dim uname As New Process()
        uname.StartInfo = New ProcessStartInfo("uname", "-srm") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        uname.Start()
        Dim expected As String = uname.StandardOutput.ReadToEnd().Trim()
        ' Trailing NUL characters in the field are dropped before comparing.
        Assert.Equal(expected, Field("TextBoxSystemTag").Text.TrimEnd(ChrW(0)))
    End Sub

    <Fact>
    Public Sub StatusIsAttachedWithGuidForAnAttachedDeviceAndRemovedForAnother()
        Click("ButtonConnect")
        Assert.Equal("attached", Field("TextBoxStatus").Text)
        ' The GUID starts with the vendor and product values.
        Assert.StartsWith("{0000AADC-0002-", Field("TextBoxGUID").Text)
        Click("ButtonConnect")
        ' BBBB is not in AHID_DEVICES, so a reconnect reports the device as removed.
        Field("TextBoxVID").Text = "BBBB"
        Click("ButtonConnect")
        Assert.Equal("removed", Field("TextBoxStatus").Text)
    End Sub

    <Fact>
    Public Sub ConnectAndDisconnectToggleTheButtonAndIsConnected()
        Click("ButtonConnect")
        Assert.Equal("Disconnect", Field("ButtonConnect").Text)
        Assert.True(Form.IsConnected)
        Click("ButtonConnect")
        Assert.Equal("Connect", Field("ButtonConnect").Text)
        Assert.False(Form.IsConnected)
    End Sub

    <Fact>
    Public Sub SendCountsEachLoop()
        Field("TextBoxOutputLoops").Text = "3"
        Click("ButtonConnect")
        Click("ButtonSend")
        ' The output counter is checked right away, but the input count arrives through the timer,
        ' so it is waited for.
        Assert.Equal("3", Field("TextBoxOutputCounter").Text)
        Assert.True(WaitFor(Function() Form.InputCounter = 3))
    End Sub

    <Fact>
    Public Sub ReceiveListsReportsAsHexNewestOnTop()
        Exchange("01", 1)
        Exchange("02", 2)
        Assert.Equal("3", Field("TextBoxInputCounter").Text)
        ' Each default report has 16 bytes: the sent byte, then fifteen zero bytes, each followed
        ' by a space. The newest report is listed first, so the list reads two, two, one.
        Dim two As String = "02" & String.Concat(Enumerable.Repeat(" 00", 15)) & " "
        Dim one As String = "01" & String.Concat(Enumerable.Repeat(" 00", 15)) & " "
        Assert.Equal({two, two, one}, Lines())
    End Sub

    <Fact>
    Public Sub ResetClearsCountersAndList()
        Exchange("01", 2)
        Click("ButtonReset")
        Assert.Equal("0", Field("TextBoxOutputCounter").Text)
        Assert.Equal("0", Field("TextBoxInputCounter").Text)
        Assert.Empty(Lines())
    End Sub

    <Fact>
    Public Sub OutputDataIsHexPaddedWithZerosAndCutAtTheSize()
        For Each size As String In {"TextBoxOutputSize", "TextBoxInputSize"}
            Field(size).Text = "4"
        Next
        ' "a" becomes 0A and the report is padded with zeros to the 4-byte size. In the next call,
        ' the fifth token "zz" lies past the size and is dropped.
        Exchange("a FF", 1)
        Exchange("01 02 03 04 zz", 1)
        Assert.Equal({"01 02 03 04 ", "0A FF 00 00 "}, Lines())
    End Sub

    <Fact>
    Public Sub InputListIsClearedOnReports1And101()
        Exchange("01", 150)
        ' The list is cleared on reports 1 and 101, so only reports 101 to 150 remain, which makes
        ' 50 lines.
        Assert.Equal(50, Lines().Length)
        Assert.Equal("150", Field("TextBoxInputCounter").Text)
    End Sub

    <Fact>
    Public Sub BadFieldOnConnectThrowsAndRegistersNothing()
        Field("TextBoxVID").Text = "XYZ"
        ' The exception escapes PerformClick, and the form is left unconnected with both handles
        ' at zero.
        Assert.Throws(Of FormatException)(Sub() Click("ButtonConnect"))
        Assert.False(Form.IsConnected)
        Assert.Equal(0, Form.OutputHandle)
        Assert.Equal(0, Form.InputHandle)
    End Sub

End Class
