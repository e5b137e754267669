Imports PelviRel

Public Class SaveTests
    <Fact>
    Public Sub ClosingWritesTheNineLinesAndANewFormLoadsThemBack()
        Dim form = OpenMenu()
        SetField(form, "Playerscore", 1234)
        SetField(form, "WeaponLockMP5", False)
        form.ComboBoxSessionTime.SelectedItem = "30"
        form.ComboBoxDifficulty.SelectedItem = "HARD"
        ' Closing writes the save: the score as an encrypted first line, then six weapon locks,
        ' the session time and the difficulty.
        form.Close()

        Dim lines = File.ReadAllLines(SaveFile)
        Assert.Equal(9, lines.Length)
        Assert.Equal("1234", AeroForm.Decrypt(lines(0), "YOUR_SAVE_FILE_KEY"))
        ' MP5, the only lock set to False, appears as the fourth lock line.
        Assert.Equal({"True", "True", "True", "False", "True", "True", "30", "HARD"}, lines.Skip(1))

        Using again = OpenMenu(keepSave:=True)
            Assert.Equal(1234, Field(again, "Playerscore"))
            Assert.False(Field(again, "WeaponLockMP5"))
            Assert.True(Field(again, "WeaponLockPSG1"))
            Assert.Equal("30", again.ComboBoxSessionTime.SelectedItem)
            Assert.Equal("HARD", again.ComboBoxDifficulty.SelectedItem)
            ' Loading HARD also restores DifficultySpeed 0, not just the combo selection.
            Assert.Equal(0, Field(again, "DifficultySpeed"))
        End Using
    End Sub

    <Fact>
    Public Sub AScoreThatDoesNotDecryptStillLetsTheOtherValuesLoad()
        Directory.CreateDirectory(Path.GetDirectoryName(SaveFile))
        ' The first line cannot be decrypted, while the other eight lines are valid.
        File.WriteAllLines(SaveFile, {"not a score", "False", "False", "False", "False", "False", "False", "30", "HARD"})
        Dim form As AeroForm = Nothing

        ' The form is opened inside Answering because loading the save shows the error box while
        ' the form is being shown.
        Dim message = Answering(DialogResult.OK, Sub() form = OpenMenu(keepSave:=True))

        Using form
            Assert.Equal("Failed to encrypt values.", message)
            ' The score falls back to 0, but the rest still loads: the Glock is unlocked and the
            ' 30-second HARD settings stay.
            Assert.Equal(0, Field(form, "Playerscore"))
            Assert.False(Field(form, "WeaponLockGLOCK18C"))
            Assert.Equal("30", form.ComboBoxSessionTime.SelectedItem)
            Assert.Equal("HARD", form.ComboBoxDifficulty.SelectedItem)
        End Using
    End Sub
End Class
