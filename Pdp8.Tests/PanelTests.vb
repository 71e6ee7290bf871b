Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Emulator
Imports Xunit

Public Class PanelTests
    Implements IDisposable

    ' The panel's folder is the program's, which under the test host is the host's own.
    Private Shared ReadOnly ProgramFolder As String = Path.GetDirectoryName(Application.ExecutablePath)
    ''' <summary>
    ''' Each test gets its own class instance and xUnit calls Dispose after it, so deleting the
    ''' punch file here keeps one test's tape out of the next.
    ''' </summary>
    Private Shared ReadOnly PunchFile As String = Path.Combine(ProgramFolder, "punch.txt")

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(PunchFile)
    End Sub

    ' The panel as the start builds it: a reset Emx8 set before the panel loads.
    Private Shared Function OpenPanel() As Rdr_Punch
        Dim Em8 As New Emx8()
        ' Short(32767) allocates 32768 words of memory, handed to the CPU before any panel reads
        ' the emulator.
        Em8.CPU_Init(New Short(32767) {})
        Dim Panel As New Rdr_Punch()
        Panel.Em8 = Em8
        Panel.Show()
        Return Panel
    End Function

    <Fact>
    Public Sub StartShowsTheScopeAndOpensTheDevices()
        Dim Scope As New VR14()
        Scope.Show()
        Assert.True(Scope.Timer1.Enabled)
        ' Five bytes written before the panel opens should make the punch open with length 5.
        File.WriteAllText(PunchFile, "12345")
        Dim Panel = OpenPanel()
        Assert.Equal("PTR:rdr.txt", Panel.Reader.Text)
        ' The reader's tape is looked for beside the program too, whatever the working folder.
        Assert.Equal(Path.Combine(ProgramFolder, "rdr.txt"), GetType(Rdr_Punch).GetField("DefPtr", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Panel))
        Assert.Equal("rk05.dsk", Panel.RK05_File.Text)
        Assert.Equal("df32.dsk", Panel.DF32_File.Text)
        Assert.True(Panel.RKBoot.Checked)
        Assert.Equal(5, Panel.Em8.Plen)
        ' The punch label can change after Show returns, so the loop pumps messages for up to five
        ' seconds until it reads "PTP:5 Bytes".
        Dim Deadline = DateTime.Now.AddSeconds(5)
        Do While Panel.Punch.Text <> "PTP:5 Bytes" And DateTime.Now < Deadline
            Application.DoEvents()
        Loop
        Assert.Equal("PTP:5 Bytes", Panel.Punch.Text)
    End Sub

    <Fact>
    Public Sub DroppingOneFileLoadsItAsTheTape()
        Dim Panel = OpenPanel()
        Dim Tape = Path.GetTempFileName()
        ' The drop carries one file path as FileDrop data, with Copy as both the allowed and the
        ' chosen effect.
        Dim Drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {Tape}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        ' OnDragDrop is protected on Control, so reflection calls it on the Reader to run its
        ' DragDrop handlers as a real drop would.
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Panel.Reader, New Object() {Drop})
        Assert.Equal("PTR:" & Path.GetFileName(Tape), Panel.Reader.Text)
    End Sub

    <Fact>
    Public Sub SevenBitModeSetsThePunchMask()
        Dim Panel = OpenPanel()
        Panel.BitMask.Checked = True
        ' Checked gives a 7-bit mask of 127 and unchecked gives the full 8 bits, 255.
        Assert.Equal(127, Panel.Em8.Pmask)
        Panel.BitMask.Checked = False
        Assert.Equal(255, Panel.Em8.Pmask)
    End Sub

    <Fact>
    Public Sub DiskButtonTogglesDf32AndRf08()
        Dim Panel = OpenPanel()
        ' Each click flips the button: DF32 sets dtyp to 0 and RF08 sets it to 1, so two clicks
        ' return to the start.
        Panel.DF32_Type.PerformClick()
        Assert.Equal("RF08", Panel.DF32_Type.Text)
        Assert.Equal(1, Panel.Em8.dtyp)
        Panel.DF32_Type.PerformClick()
        Assert.Equal("DF32", Panel.DF32_Type.Text)
        Assert.Equal(0, Panel.Em8.dtyp)
    End Sub

    ' Punch_Click's order: close the punch, delete its file, reopen it; the reader's mask leaves it alone.
    <Fact>
    Public Sub ThePunchReopensEmptyOnlyUnderItsOwnBit()
        Dim Em8 As New Emx8()
        Dim Name = Path.GetTempFileName()
        File.WriteAllText(Name, "abc")
        ' OpenDevices takes unmanaged ANSI strings, which are freed at the end.
        Dim Pnch = Marshal.StringToCoTaskMemAnsi(Name)
        Dim Missing = Marshal.StringToCoTaskMemAnsi(Name & ".missing")
        ' Mask 2 opens the punch on the three-byte file, and the other devices get a path that
        ' does not exist.
        Em8.OpenDevices(Missing, Missing, Missing, Pnch, 2)
        Assert.Equal(3, Em8.Plen)
        Em8.CloseDevices(2)
        File.Delete(Name)
        ' Mask 1 leaves the punch alone, so its length stays 3 even though its file is gone.
        Em8.OpenDevices(Missing, Missing, Missing, Pnch, 1)
        Assert.Equal(3, Em8.Plen)
        ' Mask 2 reopens the deleted file, which now starts empty.
        Em8.OpenDevices(Missing, Missing, Missing, Pnch, 2)
        Assert.Equal(0, Em8.Plen)
        Marshal.FreeCoTaskMem(Pnch)
        Marshal.FreeCoTaskMem(Missing)
    End Sub
End Class
