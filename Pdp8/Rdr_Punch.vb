' A Windows form that chooses the files behind the emulator object Em8's devices: two disk images,
' a reader input file and a punch output file. SetIo is the single path into the emulator: it
' converts the four current paths to unmanaged ANSI strings, calls Em8.OpenDevices with a mask,
' then frees them. Each handler first closes a device group with CloseDevices, changes a path or
' file, and then reopens with SetIo. A timer polls Em8.Plen to show the punch output size.
Imports System.Runtime.InteropServices
Imports System.IO
Imports Emulator

Partial Public Class Rdr_Punch
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Reader.AllowDrop = True
        Punch.AllowDrop = True

    End Sub

    Public Df32 As IntPtr
    Public Rk05 As IntPtr
    Public Rdr As IntPtr
    Public Pnch As IntPtr
    Public Em8 As Emx8

    Dim SysPath As String
    ''' <summary>
    ''' Default file names; the load handler prefixes these with the program folder, except DefPnch,
    ''' which SetIo prefixes on every call.
    ''' </summary>
    Dim DefPtr As String = "rdr.txt"
    Dim DefPnch As String = "punch.txt"
    Dim DefRK05 As String = "rk05.dsk"
    Dim DefDF32 As String = "df32.dsk"
    ''' <summary>
    ''' Starts at -1 so the first timer tick updates the punch label once Plen reports a
    ''' non-negative length.
    ''' </summary>
    Dim FLen As Integer = -1

    Private Sub Rdr_Punch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' SysPath is the program's folder and ends with the platform's separator so file names
        ' can be appended directly.
        SysPath = Path.GetDirectoryName(Application.ExecutablePath) + Path.DirectorySeparatorChar
        ' The text boxes show the bare names, so they are set before the paths gain the folder
        ' prefix.
        RK05_File.Text = DefRK05
        DF32_File.Text = DefDF32
        DefRK05 = SysPath & DefRK05
        DefDF32 = SysPath & DefDF32
        DefPtr = SysPath & DefPtr
        ' Mask 3 is used only at load; the reader handlers pass 1, the punch handler passes 2, and
        ' the disk selectors pass 0.
        SetIo(3)
        RKBoot.Checked = True
    End Sub


    Private Sub Reader_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Reader.DragDrop
        Dim DroppedFiles() As String
        DroppedFiles = CType(e.Data.GetData(DataFormats.FileDrop), String())
        ' A multi-file drop is rejected and leaves the current reader file open.
        If DroppedFiles.Length > 1 Then
            MsgBox("Only 1 file at a time please....")
            Return
        End If
        ' The reader is closed before its path changes, and then reopened on the new file.
        Em8.CloseDevices(1)
        DefPtr = DroppedFiles(0)
        SetIo(1)
    End Sub

    ''' <summary>
    ''' End stops the whole application, not just this form.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        End
    End Sub

    Private Sub SetIo(ByVal Mask As Integer)

        ' The unmanaged copies exist only for the duration of the OpenDevices call and are freed
        ' straight after it.
        Df32 = Marshal.StringToCoTaskMemAnsi(DefDF32)
        Rk05 = Marshal.StringToCoTaskMemAnsi(DefRK05)
        Pnch = Marshal.StringToCoTaskMemAnsi(SysPath & DefPnch)
        Rdr = Marshal.StringToCoTaskMemAnsi(DefPtr)

        Em8.OpenDevices(Df32, Rk05, Rdr, Pnch, Mask)

        Marshal.FreeCoTaskMem(Rk05)
        Marshal.FreeCoTaskMem(Df32)
        Marshal.FreeCoTaskMem(Pnch)
        Marshal.FreeCoTaskMem(Rdr)
        Reader.Text = "PTR:" & Path.GetFileName(DefPtr)
    End Sub


    Private Sub Reader_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Reader.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Reader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Reader.Click
        ' Closing and reopening the same file starts reading again from its beginning.
        Em8.CloseDevices(1)
        MsgBox("The tape in the reader has been rewound.", , "Reader")
        SetIo(1)
    End Sub

    Private Sub Punch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Punch.Click
        Em8.CloseDevices(2)
        SavePunch.DefaultExt = ".txt"
        SavePunch.Filter = "Text files (*.txt)|*.txt"
        SavePunch.FilterIndex = 2
        SavePunch.RestoreDirectory = True
        SavePunch.FileName = "Punch.txt"
        If SavePunch.ShowDialog() = DialogResult.OK Then
            ' The punch output is copied to the chosen file and then deleted from the program
            ' folder. SetIo(2) below then reopens the punch; on cancel, the existing file is
            ' reopened unchanged.
            FileCopy(SysPath & DefPnch, SavePunch.FileName)
            Kill(SysPath & DefPnch)
        End If
        SetIo(2)
    End Sub

    Private Sub BitMask_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BitMask.CheckedChanged
        If BitMask.Checked Then
            ' Octal 177 is 127, the low seven bits; octal 377 is 255, all eight bits.
            Em8.Pmask = &O177
        Else
            Em8.Pmask = &O377
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The label is rewritten only when the length changes, not on every tick.
        If Em8.Plen <> FLen Then
            FLen = Em8.Plen
            Punch.Text = "PTP:" & FLen & " Bytes"
        End If
    End Sub

    Private Sub Sel_File1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sel_File1.Click
        Em8.CloseDevices(0)
        OpenDialog1.DefaultExt = ".dsk"
        OpenDialog1.Filter = "Disk files (*.dsk)|*.dsk"
        OpenDialog1.FilterIndex = 2
        OpenDialog1.RestoreDirectory = True
        If OpenDialog1.ShowDialog() = DialogResult.OK Then
            DefRK05 = OpenDialog1.FileName
            RK05_File.Text = Path.GetFileName(DefRK05)
        End If
        SetIo(0)
    End Sub

    Private Sub RkBoot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DFBoot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DF32_Type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DF32_Type.Click
        If DF32_Type.Text = "DF32" Then
            DF32_Type.Text = "RF08"
            ' The button label toggles, and Em8.dtyp follows it: 1 for RF08 and 0 for DF32.
            Em8.dtyp = 1
        Else
            DF32_Type.Text = "DF32"
            Em8.dtyp = 0
        End If
    End Sub

    Private Sub Sel_File_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sel_File_2.Click
        ' The disk selectors close group 0 before the dialog opens. If the dialog is cancelled,
        ' SetIo(0) reopens the previous image.
        Em8.CloseDevices(0)
        OpenDialog1.DefaultExt = ".dsk"
        OpenDialog1.Filter = "Disk files (*.dsk)|*.dsk"
        OpenDialog1.FilterIndex = 2
        OpenDialog1.RestoreDirectory = True
        If OpenDialog1.ShowDialog() = DialogResult.OK Then
            DefDF32 = OpenDialog1.FileName
            DF32_File.Text = Path.GetFileName(DefDF32)
        End If
        SetIo(0)
    End Sub

    Private Sub RXBoot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
