''' <summary>The settings dialog (DRSS.exe /c) over a DRSS.INI, and the one-copy check of Class1.Main.</summary>
<TestFixture> Public Class SettingsTests
    <Test> Public Sub OkWritesTheChoicesAndCancelLeavesTheFile()
        Dim ini As String = UseIni("")
        Using dialog As New OptFrm()
            dialog.Show()
            Pump(200)
            ' An empty INI shows version 3.02 and edition L.
            Assert.AreEqual("3.02", dialog.Ver.Text)
            Assert.AreEqual("L", dialog.VerMode.Text)
            dialog.RunningBar.Value = 2
            ' Setting Value in code raises no Scroll event, so OnScroll is called to run the
            ' dialog's handler as a drag would.
            CallPrivate(dialog.RunningBar, "OnScroll", EventArgs.Empty)
            dialog.TiyeCheck.Checked = True
            dialog.SnowRadio.Checked = True
            dialog.OK_Button.PerformClick()
        End Using
        Dim saved As String = IO.File.ReadAllText(ini)
        ' OK writes the full version string and each choice as 1 or a number in the INI.
        StringAssert.Contains("VER=L3.02", saved)
        StringAssert.Contains("RUN=2", saved)
        StringAssert.Contains("TIYE=1", saved)
        StringAssert.Contains("SNOW=1", saved)

        ' The settings are read again, so the second dialog opens with the saved choices.
        Parameter.Get_Parameter()
        Using dialog As New OptFrm()
            dialog.Show()
            Pump(200)
            Assert.AreEqual(2, dialog.RunningBar.Value)
            Assert.IsTrue(dialog.TiyeCheck.Checked)
            Assert.IsTrue(dialog.SnowRadio.Checked)
            dialog.NightRadio.Checked = True
            dialog.TiyeCheck.Checked = False
            dialog.Cancel_Button.PerformClick()
        End Using
        ' Cancel must leave the file byte for byte as OK saved it, despite the changed controls.
        Assert.AreEqual(saved, IO.File.ReadAllText(ini))
    End Sub

    <Test> Public Sub TheGarageStepsThroughTheFiveBuiltInCarsAndTurnsTheChosenOne()
        UseIni("")
        Using dialog As New OptFrm()
            dialog.Show()
            Assert.AreEqual(5, dialog.CarSelectBar.Maximum)
            Dim names As New List(Of String)
            For value As Integer = 1 To 5
                dialog.CarSelectBar.Value = value
                ' Each step of the bar shows the next built-in car's name and fills the meter
                ' picture.
                CallPrivate(dialog.CarSelectBar, "OnScroll", New ScrollEventArgs(ScrollEventType.SmallIncrement, value))
                names.Add(dialog.CarName.Text)
                Assert.IsNotNull(dialog.Meter001.Image)
            Next
            CollectionAssert.AreEqual({"TYPE HEDGEHOG SPEC", "TYPE AZ", "TYPE BT", "TYPE CAP", "TYPE CPN"}, names)
            Pump(300)
            Assert.IsNotNull(dialog.CarSelect.Image)
            ' The timer turns the chosen car. Each tick replaces the picture and disposes the
            ' previous one.
            Assert.IsTrue(FreesTheFormerPicture(dialog, dialog.CarSelect, "Timer1_Tick", Nothing, EventArgs.Empty))
        End Using
    End Sub

    <Test> Public Sub AStartExitsAtOnceWhileAnotherCopysWindowIsOpen()
        UseIni("")
        ' While an OptFrm or a MainFrm of this process is open, a new DRSS /c must end within 20 s
        ' with exit code 0.
        For Each other As Form In {New OptFrm(), New MainFrm()}
            Using other
                other.Show()
                Pump(300)
                Using drss As Process = StartDrss("/c")
                    Dim ended As Boolean = drss.WaitForExit(20000)
                    ' A copy that keeps running is killed so it does not outlive the test.
                    If Not ended Then drss.Kill()
                    Assert.IsTrue(ended, "DRSS kept running beside an open " & other.Name)
                    Assert.AreEqual(0, drss.ExitCode)
                End Using
                For Each owned As Form In other.OwnedForms
                    owned.Close()
                Next
            End Using
        Next
    End Sub
End Class
