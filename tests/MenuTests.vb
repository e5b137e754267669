Imports PelviRel.My.Resources

Public Class MenuTests
    <Fact>
    Public Sub AWeaponIsBoughtWithEnoughPointsThenPickedForFree()
        Using form = OpenMenu()
            ' PictureBox5 offers the Glock 18C for 800 points. With 0 points the refusal shows
            ' 0/800 and the weapon stays locked.
            Dim refused = Answering(DialogResult.OK, Sub() Click(form.PictureBox5))
            Assert.Equal("You do not have enough points to buy this weapon. (0/800)", refused)
            Assert.True(Field(form, "WeaponLockGLOCK18C"))

            SetField(form, "Playerscore", 1000)
            ' With 1000 points, answering No to the offer keeps the lock.
            Assert.Equal("Would you like to purshase this weapon for 800 points ?",
                         Answering(DialogResult.No, Sub() Click(form.PictureBox5)))
            Assert.True(Field(form, "WeaponLockGLOCK18C"))
            ' Answering Yes takes 800 points, leaving 200. It also unlocks and selects the weapon
            ' and updates the name, picture and title.
            Answering(DialogResult.Yes, Sub() Click(form.PictureBox5))
            Assert.Equal(200, Field(form, "Playerscore"))
            Assert.False(Field(form, "WeaponLockGLOCK18C"))
            Assert.Equal("GLOCK18C", Field(form, "WeaponChoosen"))
            Assert.Equal("Name : Glock 18C", form.LabelWeaponName.Text)
            Assert.True(SamePicture(form.PictureBox1.Image, Resources.Weapon_GLOCK18C))
            Assert.Equal("DesShooter - Main menu - 200 points", form.Text)

            ' PictureBox4 selects the Desert Eagle without any purchase.
            Click(form.PictureBox4)
            Assert.Equal("DEAGLE", Field(form, "WeaponChoosen"))
            Assert.True(SamePicture(form.PictureBox1.Image, Resources.Weapon_DesertEagle))
            ' Once bought, the Glock is picked with no message and no charge, so the score stays
            ' 200.
            Assert.Null(Answering(DialogResult.OK, Sub() Click(form.PictureBox5)))
            Assert.Equal("GLOCK18C", Field(form, "WeaponChoosen"))
            Assert.Equal(200, Field(form, "Playerscore"))
        End Using
    End Sub

    <Fact>
    Public Sub SessionTimeAndDifficultyCycleWithTheirPictures()
        Using form = OpenMenu()
            ' From the default 120, each click moves to the next value in the cycle 240, 30, 60,
            ' 120, so four clicks come back to the start.
            For Each pair In {("240", Resources.SessionTime240), ("30", Resources.SessionTime30),
                              ("60", Resources.SessionTime60), ("120", Resources.SessionTime120)}
                Click(form.PictureBoxSessionTime)
                Assert.Equal(pair.Item1, form.ComboBoxSessionTime.SelectedItem)
                Assert.True(SamePicture(form.PictureBoxSessionTime.Image, pair.Item2))
            Next
            ' From EASY, clicks cycle through MEDIUM, HARD and EASY, setting DifficultySpeed to
            ' 10, 0 and 30 along with the matching picture.
            For Each level In {("MEDIUM", 10, Resources.Difficulty_Medium), ("HARD", 0, Resources.Difficulty_Hard),
                              ("EASY", 30, Resources.Difficulty_Easy)}
                Click(form.PictureBoxDifficulty)
                Assert.Equal(level.Item1, form.ComboBoxDifficulty.SelectedItem)
                Assert.Equal(level.Item2, Field(form, "DifficultySpeed"))
                Assert.True(SamePicture(form.PictureBoxDifficulty.Image, level.Item3))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CheatCodesAddPointsAndUnlockEveryWeapon()
        Using form = OpenMenu()
            ' Type sends each letter as a KeyDown on the form. The sequence MONEY adds 500 points.
            Assert.Equal("500 POINTS UNLOCKED!", Answering(DialogResult.OK, Sub() Type(form, "MONEY")))
            Assert.Equal(500, Field(form, "Playerscore"))

            ' The second sequence unlocks all six buyable weapons, each checked through its
            ' WeaponLock field.
            Assert.Equal("ALL WEAPONS UNLOCKED!", Answering(DialogResult.OK, Sub() Type(form, "FUCKIT")))
            For Each weapon In {"GLOCK18C", "RAGINGBULL", "UMP45", "MP5", "AK47", "PSG1"}
                Assert.False(Field(form, "WeaponLock" & weapon))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub QuitClosesTheMenuAndWritesTheSave()
        Dim form = OpenMenu()
        ' PictureBox3 quits: the form is disposed and the nine-line save file is written.
        Click(form.PictureBox3)
        Assert.True(form.IsDisposed)
        Assert.Equal(9, File.ReadAllLines(SaveFile).Length)
    End Sub
End Class
