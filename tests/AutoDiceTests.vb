'Each job of the program, through the AutoDice form as My.Application creates and joins it.
'Run under an X display with a window manager, so that the form's Activated event fires.
Public Class AutoDiceTests
    ''' <summary>
    ''' The faces are kept in the order one to six, so FaceOf can turn an index into a face number
    ''' by adding 1.
    ''' </summary>
    Private Shared ReadOnly Faces() As Bitmap = {Global.AutoDice.My.Resources.one, Global.AutoDice.My.Resources.two,
        Global.AutoDice.My.Resources.three, Global.AutoDice.My.Resources.four, Global.AutoDice.My.Resources.five,
        Global.AutoDice.My.Resources.six}

    'Which of the faces one to six an image shows, or 0 for none of them.
    Private Shared Function FaceOf(ByVal shown As Bitmap) As Integer
        ' Each pixel index i maps to column i Mod w and row i \ w. With w = 10, i = 23 is pixel
        ' (3, 2).
        Dim w As Integer = shown.Width
        ' The pixel comparison runs only after the sizes match. FindIndex returns -1 when no face
        ' matches, which the +1 turns into 0.
        Return Array.FindIndex(Faces, Function(face) face.Size = shown.Size AndAlso
            Enumerable.Range(0, w * shown.Height).All(Function(i) face.GetPixel(i Mod w, i \ w) = shown.GetPixel(i Mod w, i \ w))) + 1
    End Function

    Private Shared Function Dice(ByVal window As AutoDice) As PictureBox()
        ' The four boxes come back in order Die1 to Die4, and the tests compare visibility and
        ' images against this order by position.
        Return {window.Die1, window.Die2, window.Die3, window.Die4}
    End Function

    Private Shared Function Images(ByVal window As AutoDice) As Image()
        Return Dice(window).Select(Function(d) d.Image).ToArray()
    End Function

    'Pumps the window's messages until done holds or five seconds pass.
    Private Shared Function WaitFor(ByVal done As Func(Of Boolean)) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew()
        ' The tests run on the form's own thread, so nothing the form queues (activation, timer
        ' ticks sent to it) is handled unless DoEvents pumps it here.
        Do Until done() OrElse watch.ElapsedMilliseconds > 5000
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        ' The condition is checked again after the loop, so one that comes true at the deadline
        ' still passes. A timeout returns False, so the assert fails instead of hanging.
        Return done()
    End Function

    Private Shared Function Shown() As AutoDice
        Dim window As New AutoDice
        window.Show()
        ' A single pump lets the show-time handlers run before a test reads the controls.
        Application.DoEvents()
        Return window
    End Function

    <Fact>
    Public Sub StartOpensTheWindowWithTwoDice()
        Dim app As New Global.AutoDice.My.MyApplication
        ' The non-public OnCreateMainForm is called by reflection to run the application's
        ' main-form creation without starting its message loop.
        GetType(Global.AutoDice.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Using window As AutoDice = Global.AutoDice.My.MyProject.Forms.AutoDice
            window.Show()
            Application.DoEvents()
            Assert.Equal("AutoDice 1.0", window.Text)
            Assert.Equal(32, window.Icon.Width)
            Assert.Equal("How Many?", window.Label1.Text)
            ' NumericUpDown.Value is a Decimal, hence 2D.
            Assert.Equal(2D, window.NumofDice.Value)
            Assert.True(window.AnimBox.Checked)
            Assert.Equal({True, True, False, False}, Dice(window).Select(Function(d) d.Visible))
            ' FaceOf gives 0 for any image other than the six faces, so this also shows that the
            ' dice start on resource faces.
            Assert.Equal({1, 2}, {FaceOf(window.Die1.Image), FaceOf(window.Die2.Image)})
        End Using
    End Sub

    <Fact>
    Public Sub HowManyShowsThatManyDice()
        Using window = Shown()
            For n As Integer = 1 To 4
                window.NumofDice.Value = n
                ' A local copy keeps the lambda from capturing the loop variable.
                Dim count As Integer = n
                Assert.Equal(Enumerable.Range(1, 4).Select(Function(i) i <= count), Dice(window).Select(Function(d) d.Visible))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub TypedCountIsHeldToOneToFour()
        Using window = Shown()
            ' SendKeys types into the active window, so the form must be active first.
            Assert.True(WaitFor(Function() Form.ActiveForm Is window))
            window.NumofDice.Focus()
            ' Selecting the text lets each typed digit replace the old value rather than add to
            ' it.
            window.NumofDice.Select(0, 9)
            SendKeys.SendWait("9{ENTER}")
            ' Typing 9 and pressing Enter leaves the value at 4, and typing 0 leaves it at 1.
            Assert.Equal(4D, window.NumofDice.Value)
            Assert.True(window.Die4.Visible)
            window.NumofDice.Select(0, 9)
            SendKeys.SendWait("0{ENTER}")
            Assert.Equal(1D, window.NumofDice.Value)
            Assert.Equal({True, False, False, False}, Dice(window).Select(Function(d) d.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub PlainRollGivesEachShownDieEveryFace()
        Using window = Shown()
            ' With "Animate?" unchecked, the test reads each die right after PerformClick.
            window.AnimBox.Checked = False
            window.NumofDice.Value = 4
            Dim seen = Dice(window).Select(Function(d) New HashSet(Of Integer)).ToArray()
            For roll As Integer = 1 To 100
                window.Button1.PerformClick()
                For i As Integer = 0 To 3
                    seen(i).Add(FaceOf(Dice(window)(i).Image))
                Next
            Next
            ' For a fair die, the chance of missing a face in 100 rolls is about 6 × (5/6)^100 ≈
            ' 7e-8.
            Assert.All(seen, Sub(faces) Assert.Equal({1, 2, 3, 4, 5, 6}, faces.OrderBy(Function(f) f)))
        End Using
    End Sub

    <Fact>
    Public Sub HiddenDiceKeepTheirLastFaces()
        Using window = Shown()
            window.AnimBox.Checked = False
            window.NumofDice.Value = 4
            window.Button1.PerformClick()
            Dim rolled = Images(window)
            window.NumofDice.Value = 1
            window.Button1.PerformClick()
            Dim after = Images(window)
            ' The first die's Image object is replaced, while dice two to four keep the very same
            ' references.
            Assert.NotSame(rolled(0), after(0))
            Assert.Equal(rolled.Skip(1), after.Skip(1))
        End Using
    End Sub

    'Rolls with "Animate?" checked; returns how many times the form's own timer ticked on the window's thread before it stopped.
    Private Shared Function AnimatedTicks(ByVal window As AutoDice) As Integer
        ' The form's private field "t" is read by reflection as a System.Timers.Timer.
        Dim t As Timers.Timer = GetType(AutoDice).GetField("t", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(window)
        Dim ticks As Integer
        ' Only ticks raised on the window's thread are counted. Interlocked covers ticks that
        ' arrive on another thread.
        AddHandler t.Elapsed, Sub() If Not window.InvokeRequired Then Interlocked.Increment(ticks)
        window.Button1.PerformClick()
        ' The timer is still enabled right after the click, so the animated roll finishes later,
        ' not inside the click.
        Assert.True(t.Enabled)
        Assert.True(WaitFor(Function() Not t.Enabled))
        ' The pause gives any tick after the stop time to be counted, so extra ticks would show.
        Thread.Sleep(500)
        Return ticks
    End Function

    <Fact>
    Public Sub AnimatedRollDrawsTenFacesAndStops()
        Using window = Shown()
            Assert.True(WaitFor(Function() Form.ActiveForm Is window))
            Dim before = Images(window)
            Assert.Equal(10, AnimatedTicks(window))
            Assert.NotSame(before(0), window.Die1.Image)
            Assert.InRange(FaceOf(window.Die1.Image), 1, 6)
        End Using
    End Sub

    <Fact>
    Public Sub ActivatingAgainHooksTheTimerOnce()
        Using window = Shown(), other As New Form
            Dim activations As Integer
            AddHandler window.Activated, Sub() activations += 1
            Assert.True(WaitFor(Function() Form.ActiveForm Is window))
            other.Show()
            Assert.True(WaitFor(Function() Form.ActiveForm Is other))
            ' The count is reset so that only the re-activation is counted.
            activations = 0
            window.Activate()
            Assert.True(WaitFor(Function() activations = 1))
            ' After a second Activated event, the roll still ticks exactly ten times, as after the
            ' first activation.
            Assert.Equal(10, AnimatedTicks(window))
        End Using
    End Sub

    <Fact>
    Public Sub RandGivesEveryWholeNumberFromLowToHigh()
        Using window As New AutoDice
            ' Rand is called on a form that is never shown. Across 600 draws, equality with 1 to 6
            ' shows that both bounds are reached and that nothing outside them appears.
            Dim drawn = Enumerable.Range(1, 600).Select(Function(i) window.Rand(1, 6)).Distinct().OrderBy(Function(v) v)
            Assert.Equal({1L, 2L, 3L, 4L, 5L, 6L}, drawn)
        End Using
    End Sub
End Class
