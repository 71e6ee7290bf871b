' A black 512-square bitmap is shown in Pic1, and each timer tick dims the green of every stored
' point by a tenth, dropping points that reach zero.
Option Explicit On 

Public Class VR14
    Private Const BuffSize As Short = 8000
    Private Bm As New Bitmap(512, 512)
    ''' <summary>
    ''' The VB upper bound makes this 8001 slots; empty slots are skipped.
    ''' </summary>
    Private PtBlock(BuffSize) As Point
    Private Rng As Integer
    Private Sub VR14_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim g As Graphics = Graphics.FromImage(Bm)
        BackgroundImage = Bm
        With g
            .Clear(Color.Black)
            .Dispose()
        End With
        With Pic1
            .Image = Bm
        End With
        Rng = 0
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim I As Integer, L As Integer
        For I = 0 To BuffSize
            With PtBlock(I)
                If Not .IsEmpty Then
                    L = Bm.GetPixel(.X, .Y).G
                    If L > 0 Then
                        ' Truncation makes the decay end: 255 becomes 229, while 1 becomes 0.
                        L = Int(L * 0.9)
                        Bm.SetPixel(.X, .Y, Color.FromArgb(0, L, 0))
                        ' Clearing the slot lets later ticks skip it.
                        If L = 0 Then PtBlock(I) = Point.Empty
                    End If
                End If
            End With
        Next

        Pic1.Invalidate()

    End Sub
End Class
