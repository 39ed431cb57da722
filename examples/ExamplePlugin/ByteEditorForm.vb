''' <summary>
''' Reads or writes one byte of the host's loaded file at a hex offset the user types. Both buttons
''' go through Address, so reads and writes hit the same version-adjusted index. A write happens
''' only when host.isByte accepts the text. A close by the user hides the form and unchecks its
''' Window item rather than disposing it.
''' </summary>
Public Class ByteEditorForm
    Inherits Form

    Private ReadOnly host As IHost
    Private ReadOnly OffsetTextBox As New TextBox With {.Location = New Point(60, 10)}
    Private ReadOnly ValueTextBox As New TextBox With {.Location = New Point(60, 40)}
    Private WithEvents ReadButton As New Button With {.Text = "Read", .Location = New Point(10, 70)}
    Private WithEvents WriteButton As New Button With {.Text = "Write", .Location = New Point(95, 70)}

    Public Sub New(host As IHost)
        Me.host = host
        Text = "Byte Editor"
        ClientSize = New Size(180, 100)
        Controls.AddRange({New Label With {.Text = "Offset", .Location = New Point(10, 13), .AutoSize = True}, OffsetTextBox,
                           New Label With {.Text = "Byte", .Location = New Point(10, 43), .AutoSize = True}, ValueTextBox, ReadButton, WriteButton})
    End Sub

    ' The offset is hex, and moves by &H50 with the European/no-cd version.
    Private Function Address() As UInteger
        ' Parsing uses base 16, so "10" gives 16, which AdjustEU turns into 96 for the European
        ' version; text that is not hex throws.
        Return host.AdjustEU(Convert.ToUInt32(OffsetTextBox.Text, 16))
    End Function

    Private Sub ReadButton_Click(sender As Object, e As EventArgs) Handles ReadButton.Click
        ValueTextBox.Text = host.file(Address()).ToString()
    End Sub

    Private Sub WriteButton_Click(sender As Object, e As EventArgs) Handles WriteButton.Click
        ' Checking isByte first keeps Byte.Parse from failing: "255" is written, while "256", "-1"
        ' and "FF" get the message instead.
        If host.isByte(ValueTextBox.Text) Then
            host.file(Address()) = Byte.Parse(ValueTextBox.Text)
        Else
            MessageBox.Show("That is not a byte.", Text)
        End If
    End Sub

    ' Closed by the user, the form only hides, so that its Window item can show it again.
    Private Sub ByteEditorForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Other close reasons, such as the host closing, pass through so the form can still be
        ' disposed.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
            host.UncheckMenuItem(Me)
        End If
    End Sub
End Class
