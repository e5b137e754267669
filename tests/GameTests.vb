Imports PelviRel
Imports PelviRel.My.Resources

Public Class GameTests
    ''' <summary>
    ''' Sets the chosen weapon through its private field, then clicks PictureBox2 to start a session
    ''' straight from a fresh menu.
    ''' </summary>
    Private Shared Function StartSession(Optional weapon As String = "DEAGLE") As AeroForm
        Dim form = OpenMenu()
        SetField(form, "WeaponChoosen", weapon)
        Click(form.PictureBox2)
        Return form
    End Function

    ''' <summary>
    ''' The first 200 ms let any pending step finish. If the insect's location changes during the
    ''' next 300 ms, the result is False.
    ''' </summary>
    Private Shared Function InsectStandsStill(form As AeroForm) As Boolean
        Pump(200)
        Dim before = form.PictureBoxInsect.Location
        Pump(300)
        Return form.PictureBoxInsect.Location = before
    End Function

    <Fact>
    Public Sub ASessionRunsOnTheChronoAndEndsOnEscapeOrAtZero()
        Using form = OpenMenu()
            SetField(form, "Playerscore", 100)
            ' With 100 points, starting asks whether to keep the score. Answering No resets it to
            ' 0 before the session starts.
            Dim question = Answering(DialogResult.No, Sub() Click(form.PictureBox2))
            Assert.Equal("Do you wish to continue with your current score ? (100 points)", question)
            Assert.Equal(0, Field(form, "Playerscore"))
            Assert.False(form.PictureBox2.Visible)
            Assert.True(form.PictureBoxInsect.Visible)
            Assert.True(form.PictureBoxCartridge.Visible)
            Assert.Equal("DesShooter - Play!", form.Text)
            ' A moving insect shows that a mover runs once the session starts.
            Assert.False(InsectStandsStill(form))

            ' One chrono tick takes the default 120 seconds down to 119 and adds the score to the
            ' title.
            Tick(form.TimerChrono)
            Assert.Equal("DesShooter - Play! - 119 seconds left - Points : 0", form.Text)

            ' Escape ends the session at once: the menu comes back and the insect stops moving.
            Hit(form, Keys.Escape)
            Assert.True(form.PictureBox2.Visible)
            Assert.False(form.PictureBoxInsect.Visible)
            Assert.Equal("DesShooter - Main menu - 0 points", form.Text)
            Assert.True(InsectStandsStill(form))

            ' With the score at 0, starting asks no question, so Answering returns Nothing.
            Assert.Null(Answering(DialogResult.No, Sub() Click(form.PictureBox2)))
            ' With one second left, the next tick reaches zero and ends the session the same way
            ' Escape does.
            SetField(form, "SecondLeft", 1)
            Tick(form.TimerChrono)
            Assert.True(form.PictureBox2.Visible)
            Assert.Equal("DesShooter - Main menu - 0 points", form.Text)
            Assert.True(InsectStandsStill(form))
        End Using
    End Sub

    <Fact>
    Public Sub OnHardTheInsectMovesThroughTheFormsOwnThread()
        Using form = OpenMenu()
            ' HARD is the level whose mover waits 0 ms between steps.
            form.ComboBoxDifficulty.SelectedItem = "HARD"
            ' As under a debugger: a control touched from another thread throws.
            Control.CheckForIllegalCrossThreadCalls = True
            ' The flag is process-wide, so Finally resets it and later tests do not run with
            ' cross-thread checks on.
            Try
                Click(form.PictureBox2)
                ' If the insect moves here without an exception, its location is being changed on
                ' the form's own thread.
                Assert.False(InsectStandsStill(form))
                Hit(form, Keys.Escape)
            Finally
                Control.CheckForIllegalCrossThreadCalls = False
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AQuickRestartLeavesOneMover()
        Using form = StartSession()
            ' A restart right after Escape, once a mover has run for 100 ms, is the point where a
            ' second mover could be left running.
            Pump(100)
            Hit(form, Keys.Escape)
            Click(form.PictureBox2)
            ' Every target lies up and to the left of this corner, so any mover steps that way.
            Dim corner As New Point(Field(form, "MaxX"), Field(form, "MaxY"))
            form.PictureBoxInsect.Location = corner
            Dim since = Now
            Pump(900)
            ' On EASY a mover sleeps 30 ms after each pixel it moves.
            Dim moved = corner.X - form.PictureBoxInsect.Left + corner.Y - form.PictureBoxInsect.Top
            ' One mover covers at most about elapsed ms / 30 pixels, so roughly 30 + 2 over 900
            ' ms. A second mover would roughly double the distance and break the upper bound.
            Assert.InRange(moved, 1, (Now - since).TotalMilliseconds / 30 + 2)
            Hit(form, Keys.Escape)
        End Using
    End Sub

    <Fact>
    Public Sub SemiAutomaticFirePaysOnTheInsectCostsOnTheFormAndReloads()
        Using form = StartSession()
            Dim spot = form.PictureBoxInsect.Location
            ' A hit on the insect pays 9 points and moves the insect elsewhere.
            Press(form.PictureBoxInsect)
            Assert.Equal(9, Field(form, "Playerscore"))
            Assert.NotEqual(spot, form.PictureBoxInsect.Location)
            Assert.True(form.TimerROF.Enabled)
            ' While the rate-of-fire timer runs, neither the second press on the insect nor the
            ' press on the form fires, so the score stays 9.
            Press(form.PictureBoxInsect)
            Press(form)
            Assert.Equal(9, Field(form, "Playerscore"))

            Tick(form.TimerROF)
            Dim controls = form.Controls.Count
            ' After a rate-of-fire tick, a miss on the form costs 5 points (9 to 4) and adds one
            ' control, the bullet hole.
            Press(form)
            Assert.Equal(4, Field(form, "Playerscore"))
            Assert.Equal(controls + 1, form.Controls.Count)

            Tick(form.TimerROF)
            SetField(form, "Ammo", 1)
            ' The last round pays 9 (4 to 13) and empties the gun, which starts the reload and
            ' shows the wait cursor.
            Press(form.PictureBoxInsect)
            Assert.True(form.TimerReload.Enabled)
            Assert.Equal(Cursors.WaitCursor, form.Cursor)
            Tick(form.TimerROF)
            ' A press during the reload fires nothing, so the score stays at 13.
            Press(form.PictureBoxInsect)
            Assert.Equal(13, Field(form, "Playerscore"))

            ' A reload tick refills Ammo to 7, restores the cross cursor and stops the reload
            ' timer.
            Tick(form.TimerReload)
            Assert.Equal(7, Field(form, "Ammo"))
            Assert.Equal(Cursors.Cross, form.Cursor)
            Assert.False(form.TimerReload.Enabled)
            ' The hole sits at index controls, the count taken before it was added. Escape removes
            ' it from the form and disposes it.
            Dim hole = form.Controls(controls)
            Hit(form, Keys.Escape)
            Assert.Equal(controls, form.Controls.Count)
            Assert.True(hole.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub AutomaticFirePaysInsideTheHitSquareCostsOutsideAndStopsOnRelease()
        Using form = StartSession("UMP45")
            ' With an automatic weapon, pressing on the form starts TimerAutoFire, and each tick
            ' shoots at the cursor's screen position.
            Press(form)
            Assert.True(form.TimerAutoFire.Enabled)

            Cursor.Position = form.PictureBoxInsect.PointToScreen(New Point(10, 10))
            ' The cursor at (10, 10) inside the insect is a hit worth 9.
            Tick(form.TimerAutoFire)
            Assert.Equal(9, Field(form, "Playerscore"))

            Tick(form.TimerROF)
            Cursor.Position = form.PictureBoxInsect.PointToScreen(New Point(200, 10))
            ' At x = 200 the cursor is outside the hit square, and that automatic miss costs only
            ' 1 point (9 to 8).
            Tick(form.TimerAutoFire)
            Assert.Equal(8, Field(form, "Playerscore"))

            ' Releasing the mouse stops the auto-fire timer.
            Release(form)
            Assert.False(form.TimerAutoFire.Enabled)
            Hit(form, Keys.Escape)
        End Using
    End Sub

    <Fact>
    Public Sub EveryInsectAndEveryBulletHoleCanShow()
        Using form = StartSession()
            ' Unlimited ammo keeps a reload from blocking the shots inside the loop.
            SetField(form, "Ammo", Integer.MaxValue)
            Dim insects = {Resources.insect_cockroach, Resources.insect_flea, Resources.insect_fly, Resources.insect_termite, Resources.insect_tick}
            ' The eight hole pictures are the resources bullet_hole_1 to bullet_hole_8.
            Dim holes = Enumerable.Range(1, 8).Select(Function(n) CType(Resources.ResourceManager.GetObject("bullet_hole_" & n), Image)).ToArray()
            Dim insectsSeen As New HashSet(Of Integer), holesSeen As New HashSet(Of Integer)
            Dim deadline = Now.AddSeconds(5)
            ' The loop stops once all 5 insects and all 8 holes have been seen, or after 5
            ' seconds, so a picture that never comes up fails the test instead of hanging it.
            Do While (insectsSeen.Count < 5 OrElse holesSeen.Count < 8) AndAlso Now < deadline
                form.RandomAfterShoot()
                insectsSeen.Add(Array.FindIndex(insects, Function(i) SamePicture(form.PictureBoxInsect.BackgroundImage, i)))
                Tick(form.TimerROF)
                Press(form)
                ' The newest hole is the last control added to the form.
                Dim hole = form.Controls(form.Controls.Count - 1)
                holesSeen.Add(Array.FindIndex(holes, Function(h) SamePicture(hole.BackgroundImage, h)))
                Threading.Thread.Sleep(2)
            Loop
            Assert.Equal(5, insectsSeen.Count)
            Assert.Equal(8, holesSeen.Count)
            Hit(form, Keys.Escape)
        End Using
    End Sub
End Class
