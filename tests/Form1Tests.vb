''' <summary>
''' Drives Form1 through its label and buttons and checks the text it shows. Each test builds its
''' own form, so changes to its private Data array stay within one test. ClickAndRead starts a
''' polling timer before clicking, because the click blocks in the modal message box until the timer
''' closes it.
''' </summary>
Public Class Form1Tests

    ' Clicks the button and returns the caption and text of the message box that the click opens,
    ' closing it. Mono's message box is a Form of its own, found by a timer during its modal loop.
    Private Shared Function ClickAndRead(form As Form1, button As String) As String
        Dim seen As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                If box Is Nothing Then Return
                ' Stopping before closing keeps later ticks from touching the next box the form
                ' opens.
                timer.Stop()
                ' The caption comes from Text, but the message is read from a non-public field by
                ' reflection.
                seen = box.Text & ": " & CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                box.Close()
            End Sub
        timer.Start()
        CType(form.Controls(button), Button).PerformClick()
        ' If no box appeared, seen is still Nothing here.
        timer.Dispose()
        Return seen
    End Function

    <Fact>
    Public Sub ShowsTheProcessBitness()
        Using form As New Form1
            form.Show()
            ' This expects the tests to run in a 64-bit process.
            Assert.Equal("Current environment: 64-bit", form.Controls("Label1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Test32bitDecodesThePacket()
        Using form As New Form1
            form.Show()
            Assert.Equal("Testing 32-bit: Success! ID=224082105, Key=89", ClickAndRead(form, "Test32bit"))
        End Using
    End Sub

    <Fact>
    Public Sub Test64bitDecodesThePacket()
        Using form As New Form1
            form.Show()
            Assert.Equal("Testing 64-bit: Success! ID=224082105, Key=89", ClickAndRead(form, "Test64bit"))
        End Using
    End Sub

    <Fact>
    Public Sub BothButtonsReportAPacketWithoutAKey()
        Using form As New Form1
            form.Show()
            Dim data = CType(GetType(Form1).GetField("Data", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), Byte())
            ' The array is changed in place, so both later clicks see the zeroed fifth byte and
            ' report failure.
            data(4) = 0
            Assert.Equal("Testing 32-bit: Failed converting data", ClickAndRead(form, "Test32bit"))
            Assert.Equal("Testing 64-bit: Failed converting data", ClickAndRead(form, "Test64bit"))
        End Using
    End Sub

End Class
