Imports System.Threading
Imports CalmeZo

Public Class CalmeZoTests

    Private Shared Function KeyOf(kb As NumberKeyboard, text As String) As Button
        Return kb.Controls(0).Controls.OfType(Of Button).First(Function(b) b.Text = text)
    End Function

    ''' <summary>Digit keys type into the focused field, CLR empties it, ENT sends Enter.</summary>
    <Fact>
    Public Sub NumberKeyboard_TypesClearsAndEnters()
        Using f As New Form With {.StartPosition = FormStartPosition.Manual, .Location = New Point(0, 0), .ClientSize = New Size(420, 420)},
              kb As New NumberKeyboard With {.Location = New Point(100, 0), .Size = New Size(300, 400)},
              tb As New TextBox With {.Location = New Point(0, 0), .Width = 90}
            Dim enter As Boolean = False
            AddHandler tb.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then enter = True
            f.Controls.Add(tb)
            f.Controls.Add(kb)
            f.Show()
            Pump(300)
            FocusWindow(f)
            tb.Focus()
            For Each key In {"7", "8"}
                MouseTo(KeyOf(kb, key))
                Xdo("click 1")
            Next
            Assert.True(PumpUntil(Function() tb.Text = "78", 3000), "typed: " & tb.Text)
            MouseTo(KeyOf(kb, "CLR"))
            Xdo("click 1")
            Assert.True(PumpUntil(Function() tb.Text = "", 3000), "after CLR: " & tb.Text)
            ' Held, a digit repeats after the 2 s wait, every 0.5 s, then types once more on release.
            MouseTo(KeyOf(kb, "7"))
            Xdo("mousedown 1")
            Pump(2800)
            Xdo("mouseup 1")
            Assert.True(PumpUntil(Function() tb.Text = "777", 3000), "held: " & tb.Text)
            MouseTo(KeyOf(kb, "ENT"))
            Xdo("click 1")
            Assert.True(PumpUntil(Function() enter, 3000))
        End Using
    End Sub

    ''' <summary>A held key raises DelayOnClick after its wait, repeating at the interval when repeatable, once otherwise, never after release.</summary>
    <Fact>
    Public Sub KeyPanelButton_DelayOnClickWhileHeld()
        Using f As New Form With {.StartPosition = FormStartPosition.Manual, .Location = New Point(0, 0), .ClientSize = New Size(200, 200)},
              btn As New KeyPanelButton With {.Dock = DockStyle.Fill, .Text = "7", .DelayOnClickEnabled = True,
                                              .DelayOnClickWaitMiliSeconds = 300, .DelayOnClickIntervalMiliSeconds = 100}
            Dim count As Integer = 0
            AddHandler btn.DelayOnClick, Sub(s, e) Interlocked.Increment(count)
            f.Controls.Add(btn)
            f.Show()
            Pump(300)
            MouseTo(btn)

            ' Released before the wait: nothing.
            Xdo("mousedown 1")
            Pump(100)
            Xdo("mouseup 1")
            Pump(500)
            Assert.Equal(0, count)

            ' Repeatable: after the wait, then at each interval, until release.
            btn.DelayOnClickRepeatable = True
            Xdo("mousedown 1")
            Pump(800)
            Xdo("mouseup 1")
            Dim held = Volatile.Read(count)
            Assert.InRange(held, 3, 7)
            Pump(500)
            Assert.Equal(held, Volatile.Read(count))

            ' Not repeatable: once.
            count = 0
            btn.DelayOnClickRepeatable = False
            Xdo("mousedown 1")
            Pump(800)
            Xdo("mouseup 1")
            Pump(300)
            Assert.Equal(1, Volatile.Read(count))
        End Using
    End Sub

End Class
