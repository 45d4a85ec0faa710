''' <summary>
''' Answers the modal windows that a job opens, as a user would: a file dialog gets the path and
''' its OK button, a message box is counted and closed.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Private ReadOnly timer As New Timer With {.Interval = 50}
    Public Messages As Integer

    Public Sub New(path As String)
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                    Dim name As ComboBox = dialog.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                    If name Is Nothing Then
                        Messages += 1
                        dialog.Close()
                    Else
                        name.Text = path
                        CType(dialog.AcceptButton, Button).PerformClick()
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
