''' <summary>
''' While this object is alive, the message box that opens is moved to the centre of the owner
''' form. The box runs its own modal loop, which runs the callback posted to the owner.
''' </summary>
Public Class CenterMsgBox
    Implements IDisposable

    Private ReadOnly owner As Form
    Private active As Boolean = True

    Public Sub New(owner As Form)
        Me.owner = owner
        owner.BeginInvoke(New MethodInvoker(AddressOf CenterBox))
    End Sub

    Private Sub CenterBox()
        If Not active Then Exit Sub
        For Each box As Form In Application.OpenForms
            If box IsNot owner AndAlso box.Modal Then
                box.Location = New Point(owner.Left + (owner.Width - box.Width) \ 2, owner.Top + (owner.Height - box.Height) \ 2)
                Exit Sub
            End If
        Next
        owner.BeginInvoke(New MethodInvoker(AddressOf CenterBox))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        active = False
    End Sub
End Class
