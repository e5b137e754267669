''' <summary>
''' Checks that a menu opened with no save file shows the versioned title, a 120-second session on
''' EASY, the play picture and no insect.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainMenuLoadsWithDefaultsWhenNoSaveFileExists()
        Using form = OpenMenu()
            Assert.Equal("DesShooter - Main menu - v1.0 - BraraVex Interactive", form.Text)
            Assert.Equal("120", form.ComboBoxSessionTime.SelectedItem)
            Assert.Equal("EASY", form.ComboBoxDifficulty.SelectedItem)
            Assert.False(form.PictureBoxInsect.Visible)
            Assert.True(form.PictureBox2.Visible)
        End Using
    End Sub
End Class
