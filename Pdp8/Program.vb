Imports Emulator

Module Program
    ''' <summary>
    ''' Builds the emulator and scope first, then runs the panel as the main form until it closes.
    ''' </summary>
    Sub Main()
        Dim Em8 As New Emx8()
        Em8.CPU_Init(New Short(32767) {})
        Dim Scope As New VR14()
        Scope.Show()
        Dim Panel As New Rdr_Punch()
        Panel.Em8 = Em8
        Application.Run(Panel)
    End Sub
End Module
