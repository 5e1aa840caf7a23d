''' <summary>
''' Tests the valdeRo control's caption editing. A right mouse-down shows its one inner TextBox
''' holding the current caption. When focus leaves, the typed text goes to both TextDescrCaption and
''' Text and the box hides. A left mouse-down shows nothing. OnMouseDown is protected, so Raise
''' calls it.
''' </summary>
Public Class ValdeRoTests

    <Fact>
    Public Sub RightClickEditsTheCaptionAndLosingFocusWritesIt()
        Using form As New Form()
            Dim button As New valdeRo.valdeRo()
            Dim other As New Button()
            button.Size = New Size(80, 40)
            button.Text = "Relay 1"
            other.Top = 60
            form.Controls.Add(button)
            form.Controls.Add(other)
            form.Show()
            Dim box As TextBox = button.Controls.OfType(Of TextBox)().Single()
            Assert.False(box.Visible)

            Raise(button, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Assert.True(box.Visible)
            Assert.Equal("Relay 1", box.Text)

            box.Text = "Lights"
            ' The form was shown, so focus can move to the other button, and the box loses focus
            ' here.
            other.Focus()
            Assert.Equal("Lights", button.TextDescrCaption.Text)
            Assert.Equal("Lights", button.Text)
            Assert.False(box.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub LeftClickOpensNoEditBox()
        Using button As New valdeRo.valdeRo()
            Raise(button, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Assert.False(button.Controls.OfType(Of TextBox)().Single().Visible)
        End Using
    End Sub
End Class
