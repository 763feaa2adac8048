''' <summary>
''' Drives Form1 as a user would, against the driver stand-in in stubs/, and reads the card through
''' Hardware. The stand-in is one card per process, so each test closes the driver again.
''' </summary>
Public Class Form1Tests
	Implements IDisposable

	''' <summary>
	''' xUnit builds a new instance of this class for each test, so every test starts with its own
	''' Form1 and Dispose tears down only that one.
	''' </summary>
	Private form As New Form1

	Public Sub Dispose() Implements IDisposable.Dispose
		' The environment variables are cleared as well, so a serial number or card count set by
		' one test doesn't reach the next.
		S1417S04_DeInitDevice()
		form.Dispose()
		Environment.SetEnvironmentVariable("S1417S04_SERIAL", Nothing)
		Environment.SetEnvironmentVariable("S1417S04_CARDS", Nothing)
	End Sub

	''' <summary>
	''' Each helper reads card 0 and fails the test unless the driver returns S1417S04_ERR_OK. The
	''' function's own return variable is passed as the output argument, so whatever the driver
	''' writes there is returned.
	''' </summary>
	Private Function Conf() As UInteger
		Assert.Equal(S1417S04_ERR_OK, S1417S04_GetConf(0, Conf))
	End Function

	Private Function PositionSSI0() As UInteger
		Assert.Equal(S1417S04_ERR_OK, S1417S04_GetSSI0Value(0, PositionSSI0))
	End Function

	Private Function PositionSSI1() As UInteger
		Assert.Equal(S1417S04_ERR_OK, S1417S04_GetSSI1Value(0, PositionSSI1))
	End Function

	''' <summary>
	''' OnScroll is protected, so reflection calls it to raise the Scroll event with an EndScroll at
	''' Value, as a release of the spin control would.
	''' </summary>
	Private Sub EndScroll(ByVal Bar As ScrollBar, ByVal Value As Integer)
		GetType(ScrollBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Bar, {New ScrollEventArgs(ScrollEventType.EndScroll, Value)})
	End Sub

	<Fact>
	Public Sub StartConfiguresTheCardAndShowsIt()
		' This is set before Show, so it is in place when the form starts the card.
		Environment.SetEnvironmentVariable("S1417S04_SERIAL", "4711")
		form.Show()

		Assert.Equal(&H50D050DUI, Conf())
		Assert.Equal(0UI, PositionSSI0())
		Assert.Equal(0UI, PositionSSI1())
		Assert.Equal("1", form.EditNrCards.Text.Trim())
		Assert.Equal("4711", form.EditSerialNumber.Text.Trim())
	End Sub

	<Fact>
	Public Sub LesenShowsThePositionOnTheCard()
		form.Show()
		S1417S04_SetSSI0Value(0, 1234)
		form.CommandLesenSSI0.PerformClick()
		Assert.Equal("1234", form.EditPositionSSI0.Text.Trim())

		S1417S04_SetSSI1Value(0, 5678)
		form.CommandLesenSSI1.PerformClick()
		Assert.Equal("5678", form.EditPositionSSI1.Text.Trim())
	End Sub

	<Fact>
	Public Sub SetzenCutsTheEntryToTheResolution()
		form.Show()
		form.EditPositionSSI0.Text = "10000"
		form.CommandSetzenSSI0.PerformClick()
		' The low 11 bits of 10000 (0x2710) are 0x710, which is 1808. The card and the text box
		' both hold the cut value.
		Assert.Equal(1808UI, PositionSSI0())
		Assert.Equal("1808", form.EditPositionSSI0.Text.Trim())

		form.EditPositionSSI0.Text = "-5"
		form.CommandSetzenSSI0.PerformClick()
		Assert.Equal(0UI, PositionSSI0())

		' SSI1 is preset to 55 before each entry, so reading 0 afterwards shows that Setzen wrote
		' 0 for both an empty entry and -5.
		S1417S04_SetSSI1Value(0, 55)
		form.EditPositionSSI1.Text = ""
		form.CommandSetzenSSI1.PerformClick()
		Assert.Equal(0UI, PositionSSI1())

		S1417S04_SetSSI1Value(0, 55)
		form.EditPositionSSI1.Text = "-5"
		form.CommandSetzenSSI1.PerformClick()
		Assert.Equal(0UI, PositionSSI1())
	End Sub

	<Fact>
	Public Sub SetzenKeepsTheWholeEntryAt32Bits()
		form.Show()
		form.ComboResolutionSSI0.SelectedIndex = 31
		form.ComboResolutionSSI1.SelectedIndex = 31
		' 4000000000 is above Int32.MaxValue, so this passes only if the entry is carried as a
		' full unsigned 32-bit value.
		form.EditPositionSSI0.Text = "4000000000"
		form.EditPositionSSI1.Text = "4000000000"
		form.CommandSetzenSSI0.PerformClick()
		form.CommandSetzenSSI1.PerformClick()
		Assert.Equal(4000000000UI, PositionSSI0())
		Assert.Equal(4000000000UI, PositionSSI1())
	End Sub

	<Fact>
	Public Sub EachSettingLandsInItsOwnBits()
		form.Show()
		form.ComboResolutionSSI0.SelectedIndex = 23
		EndScroll(form.Spinmonoflopssi0, 30)
		form.CheckMultipleReadSSI0.CheckState = CheckState.Checked
		form.ComboResolutionSSI1.SelectedIndex = 6
		EndScroll(form.Spinmonoflopssi1, 60)
		form.CheckGraySSI1.CheckState = CheckState.Checked

		' SSI0: 24 bits, monoflop 33, multiple read; SSI1: 7 bits, monoflop 3, Gray code
		Assert.Equal(&H20C71858UI, Conf())
	End Sub

	<Fact>
	Public Sub ADriverErrorIsShownInGerman()
		Dim texts As New List(Of String)
		' The message box is modal and would block Show. A WinForms timer still ticks inside its
		' message loop, so every 50 ms it copies the box's text by reflection and closes the box.
		Dim timer As New Timer With {.Interval = 50}
		AddHandler timer.Tick, Sub()
			For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
				If box.GetType().Name = "MessageBoxForm" Then
					texts.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
					box.Close()
				End If
			Next
		End Sub
		' A card count of 0 makes the driver find no card when the form starts.
		Environment.SetEnvironmentVariable("S1417S04_CARDS", "0")
		timer.Start()
		form.Show()
		timer.Dispose()

		Assert.StartsWith("Es wurde keine SSI1417-S04 gefunden.", texts(0))
	End Sub

	''' <summary>
	''' Run in a child process by BeendenEndsTheProgram, since Beenden ends the whole process with
	''' End: the exit code is 0 only when it did.
	''' </summary>
	Public Shared Sub Main()
		Dim form As New Form1
		form.Show()
		form.ButtonCancel.PerformClick()
		Environment.Exit(1)
	End Sub

	<Fact>
	Public Sub BeendenEndsTheProgram()
		' This starts the test assembly itself as a program under mono, so Main above runs in the
		' child. CodeBase is a URI, LocalPath turns it into a file path, and the quotes keep a
		' path with spaces whole.
		Dim child = Process.Start(New ProcessStartInfo("mono", """" & New Uri(GetType(Form1Tests).Assembly.CodeBase).LocalPath & """") With {.UseShellExecute = False})
		' A child that hangs is killed after 60 seconds instead of blocking the run.
		If Not child.WaitForExit(60000) Then child.Kill()
		Assert.Equal(0, child.ExitCode)
	End Sub
End Class
