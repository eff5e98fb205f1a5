<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives the checksum window through its own button and menu items, as My.MyApplication starts it.
Public Class ChecksumTests

    ''' <summary>
    ''' The closing question that two of the tests expect before the program may end.
    ''' </summary>
    Private Const Finish As String = "Do you want to finish your work... ?"

    Private Shared Sub RunProgram()
        ' Runs the program's entry point with no arguments; the call returns only once the program
        ' ends, so every window it opens must be answered inside Answer.
        GetType(Checksum_PES2011.checksum).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
    End Sub

    Private Shared Function MenuItem(ByVal form As Form, ByVal name As String) As ToolStripItem
        ' Looks the item up by its Name, not its Text; an unknown key gives Nothing, so
        ' PerformClick then fails.
        Return form.MainMenuStrip.Items(name)
    End Function

    Private Shared Function SaveFile() As String
        Dim path As String = IO.Path.GetTempFileName()
        ' Writes 1000 bytes of value (i*33+3) mod 256, for example byte 0 is 3 and byte 8 is 267
        ' mod 256 = 11, long enough to hold 0x188-0x18B (392-395).
        IO.File.WriteAllBytes(path, Enumerable.Range(0, 1000).Select(Function(i) CByte((i * 33 + 3) Mod 256)).ToArray())
        Return path
    End Function

    ''' <summary>
    ''' The answers go, in order, to the file dialog and then to any message box the Open button
    ''' brings up.
    ''' </summary>
    Private Shared Sub OpenWith(ByVal ParamArray answers() As Action(Of Form))
        Using form As New Checksum_PES2011.checksum()
            form.Show()
            ' The button is found by its control name, and clicking it inside Answer lets the
            ' timer answer the dialogs it opens.
            Answer(Sub() DirectCast(form.Controls("ButtonOpen"), Button).PerformClick(), answers)
        End Using
    End Sub

    <Fact>
    Public Sub Start_ShowsTheWindow_AndOkOnClosingEndsTheProgram()
        ' Kept from the first answer so that, once the program ends, the test can check that the
        ' window was disposed.
        Dim main As Form = Nothing
        Answer(AddressOf RunProgram,
            Sub(f)
                main = f
                Assert.Equal("Checksum Utility - PES 2011", f.Text)
                Assert.Equal({"Close", "About"}, f.MainMenuStrip.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
                Assert.Equal("Open ...", f.Controls("ButtonOpen").Text)
                Assert.Equal("Copyright © 2010 by SampleDev", DirectCast(f.Controls("StatusStrip1"), StatusStrip).Items(0).Text)
                ' Closing asks the finish question, and the next answer's OK lets the program end.
                f.Close()
            End Sub,
            Sub(box)
                Assert.Equal(Finish, MessageText(box))
                Click(box, "OK")
            End Sub)
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub CloseMenu_AsksFirst_CancelKeepsTheWindow_OkEndsTheProgram()
        Dim main As Form = Nothing
        Answer(AddressOf RunProgram,
            Sub(f)
                main = f
                ' PerformClick returns only after the modal box is closed, so the second click
                ' comes after Cancel and asks a second time.
                MenuItem(f, "CloseToolStripMenuItem").PerformClick()
                MenuItem(f, "CloseToolStripMenuItem").PerformClick()
            End Sub,
            Sub(box)
                Assert.Equal(Finish, MessageText(box))
                Click(box, "Cancel")
            End Sub,
            Sub(box)
                ' The window still being visible shows that Cancel kept it open.
                Assert.True(main.Visible)
                Click(box, "OK")
            End Sub)
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub About_ShowsTheCredits()
        Using form As New Checksum_PES2011.checksum()
            form.Show()
            Answer(Sub() MenuItem(form, "AboutToolStripMenuItem").PerformClick(),
                Sub(box)
                    Assert.Equal("Checksum PES2011", box.Text)
                    Assert.Equal("Checksum PES2011 by SampleDev" & vbNewLine & "Credits: HelperDev for checksum.dll", MessageText(box))
                    Click(box, "OK")
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Open_StoresTheCrc32LowByteFirst_AndKeepsEveryOtherByte()
        Dim path As String = SaveFile()
        ' Only bytes 392-395 are expected to change, so every other byte is compared as written.
        Dim expected() As Byte = IO.File.ReadAllBytes(path)
        ' The CRC-32 of bytes 0x180 to the end with 0x188-0x18B as zero, F4083A63, worked out with zlib.
        expected(392) = &H63 : expected(393) = &H3A : expected(394) = &H8 : expected(395) = &HF4
        OpenWith(
            Sub(dialog)
                Assert.Equal("File Open", dialog.Text)
                ChooseFile(dialog, path)
            End Sub,
            Sub(box)
                Assert.Equal("Checksum generated !...", MessageText(box))
                Click(box, "OK")
            End Sub)
        Assert.Equal(expected, IO.File.ReadAllBytes(path))
        ' The temporary file in the working folder must not be left behind.
        Assert.False(IO.File.Exists("checksum.tmp"))
    End Sub

    <Fact>
    Public Sub Open_FileTooShortForTheChecksum_SaysSo_AndChangesNothing()
        Dim path As String = IO.Path.GetTempFileName()
        ' New Byte(&H18A) gives 0x18B = 395 bytes, indices 0 to 394, one byte short of reaching
        ' 0x18B.
        IO.File.WriteAllBytes(path, New Byte(&H18A) {})
        OpenWith(
            Sub(dialog) ChooseFile(dialog, path),
            Sub(box)
                Assert.Equal("File is too short !...", MessageText(box))
                Click(box, "OK")
            End Sub)
        Assert.Equal(New Byte(&H18A) {}, IO.File.ReadAllBytes(path))
        Assert.False(IO.File.Exists("checksum.tmp"))
    End Sub

    <Fact>
    Public Sub Open_Cancelled_ChangesNothing()
        Dim path As String = SaveFile()
        Dim original() As Byte = IO.File.ReadAllBytes(path)
        ' No answer is given for a message box, so Answer fails if cancelling opens any further
        ' window.
        OpenWith(Sub(dialog) dialog.CancelButton.PerformClick())
        Assert.Equal(original, IO.File.ReadAllBytes(path))
    End Sub
End Class
