''' <summary>
''' Drives an SSI1417-S04 card through the S1417S04_ driver functions for its two channels, SSI0 and
''' SSI1. Form1_Load opens the driver, sends default settings and zero positions, and shows the card
''' count and the serial number of card 0. ButtonCancel_Click closes the driver again before ending
''' the program. The fields hold the current settings of both channels, and each control handler
''' updates one field and then rebuilds and sends the whole configuration word through
''' SetConfiguration. Nonzero driver return codes go to ShowError, which reports them in a message
''' box and lets the calling method carry on.
''' </summary>
Friend Class Form1

	''' <summary>
	''' Last position read from or written to the card for each channel; the read and set handlers
	''' both overwrite these.
	''' </summary>
	Dim m_PositionSSI0 As UInteger
	Dim m_PositionSSI1 As UInteger
	''' <summary>
	''' Monoflop time per channel, kept within 0..63 by the spin handlers so it fits its six-bit
	''' field in the configuration word.
	''' </summary>
	Dim m_SSI0MonoflopTime As Byte
	Dim m_SSI1MonoflopTime As Byte
	''' <summary>
	''' Gray and multiple-read flags come straight from a check box state, so they are 1 when
	''' checked and 0 when unchecked.
	''' </summary>
	Dim m_SSI1Gray As Byte
	Dim m_SSI1MultipleRead As Byte
	''' <summary>
	''' Resolution per channel is the combo index plus one, so it fits the six-bit field that the
	''' set handlers mask with &amp;H3F.
	''' </summary>
	Dim m_SSI1Resolution As Byte
	Dim m_SSI0Gray As Byte
	Dim m_SSI0MultipleRead As Byte
	Dim m_SSI0Resolution As Byte
	''' <summary>
	''' Shared scratch string for Str conversions; Str puts a leading space before non-negative
	''' numbers, so Str(20) gives " 20".
	''' </summary>
	Dim m_String As String
	''' <summary>
	''' Every driver call here addresses card 0.
	''' </summary>
	Const CARDNUMBER As Byte = 0

	''' <summary>
	''' Rebuilds the full 32-bit word from all eight setting fields on every call, so changing one
	''' setting also resends the other channel's unchanged settings.
	''' </summary>
	Private Sub SetConfiguration()
		Dim Configuration As UInteger
		Dim ErrorCode As Byte

		' SSI1 uses the upper half: Gray in bit 29, multiple read in bit 28, monoflop in bits
		' 22..27 and resolution in bits 16..21.
		Configuration = CUInt(m_SSI1Gray) << 29
		Configuration = Configuration Or (CUInt(m_SSI1MultipleRead) << 28)
		Configuration = Configuration Or (CUInt(m_SSI1MonoflopTime) << 22)
		Configuration = Configuration Or (CUInt(m_SSI1Resolution) << 16)

		' SSI0 uses the same layout in the lower half. Fields are ORed in without masking, so each
		' value must stay within its width or it spills into a neighbour. With the defaults
		' (monoflop 20, resolution 13, flags 0) each half is (20 << 6) Or 13 = &H50D, giving
		' &H050D050D.
		Configuration = Configuration Or (CUInt(m_SSI0Gray) << 13)
		Configuration = Configuration Or (CUInt(m_SSI0MultipleRead) << 12)
		Configuration = Configuration Or (CUInt(m_SSI0MonoflopTime) << 6)
		Configuration = Configuration Or m_SSI0Resolution

		ErrorCode = S1417S04_SetConf(CARDNUMBER, Configuration)

		If ErrorCode Then
			ShowError(ErrorCode)
		End If
	End Sub

	''' <summary>
	''' Maps a driver return code to a German message box; codes without their own case fall to the
	''' generic unknown-code text.
	''' </summary>
	Private Sub ShowError(ByRef ErrorCode As Byte)
		Select Case ErrorCode

			Case S1417S04_ERR_OK
				MsgBox("Es ist KEIN Fehler aufgetreten", MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly, "Hinweis")

			Case S1417S04_ERR_ALREADYOPEN
				MsgBox("DLL wurde bereits geöffnet." & Chr(13) & Chr(13) & "Wurde eventuell der Aufruf der Funktion" & Chr(13) & "S1417S04_DeInitDevice vergessen?", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "Error")

			Case S1417S04_ERR_NOTOPEN
				MsgBox("DLL wurde nicht geöffnet." & Chr(13) & Chr(13) & "Rufen Sie die Funktion" & Chr(13) & "S1417S04_InitDevice auf.", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "Error")

			Case S1417S04_ERR_NOCARD
				MsgBox("Es wurde keine SSI1417-S04 gefunden." & Chr(13) & Chr(13) & "Prüfen Sie bitte die Installation der Karte und des Treibers.", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "Error")

			Case S1417S04_ERR_VXDNOTFOUND
				MsgBox("Der Treiber wurde nicht gefunden." & Chr(13) & Chr(13) & "Prüfen Sie bitte die Installation der Karte und des Treibers.", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "Error")

			Case S1417S04_ERR_INTERNALERROR
				MsgBox("Es wurde unbekannter Fehler entdeckt.", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "Error")

			Case S1417S04_ERR_WRONGVALUE
				MsgBox("Es wurde ein fehlerhafter Wert an die Funktion übergeben.", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "Error")

			Case S1417S04_ERR_NOTCONFIGURED
				MsgBox("Die SSI1417-S04 wurde noch nicht konfiguriert." & Chr(13) & Chr(13) & "Setzen Sie bitte als Erstes die Konfiguration" & Chr(13) & "mit der Funktion S1417S04_SetConf.", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "Error")

			Case Else
				MsgBox("Unbekannter Fehler-Code.", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "Error")

		End Select
	End Sub

	''' <summary>
	''' Reads both channels and shows them. The text box is updated even after an error, so it then
	''' shows whatever the position field holds at that point.
	''' </summary>
	Private Sub UpdatePositions()
		Dim ErrorCode As Byte

		' Position SSI0 aktualisieren
		ErrorCode = S1417S04_GetSSI0Value(CARDNUMBER, m_PositionSSI0)
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		m_String = Str(m_PositionSSI0)
		EditPositionSSI0.Text = m_String

		' Position SSI1 aktualisieren
		ErrorCode = S1417S04_GetSSI1Value(CARDNUMBER, m_PositionSSI1)
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		m_String = Str(m_PositionSSI1)
		EditPositionSSI1.Text = m_String
	End Sub

	''' <summary>
	''' Closes the driver opened in Form1_Load, then End stops the program at once without further
	''' form events.
	''' </summary>
	Private Sub ButtonCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonCancel.Click
		Dim ErrorCode As Byte

		ErrorCode = S1417S04_DeInitDevice()
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		End
	End Sub

	Private Sub CheckGraySSI0_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckGraySSI0.CheckStateChanged
		' Setting CheckState in Form1_Load can also run this handler, which resends the
		' configuration.
		m_SSI0Gray = CheckGraySSI0.CheckState
		SetConfiguration()
	End Sub

	Private Sub CheckGraySSI1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckGraySSI1.CheckStateChanged
		m_SSI1Gray = CheckGraySSI1.CheckState
		SetConfiguration()
	End Sub

	Private Sub CheckMultipleReadSSI0_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckMultipleReadSSI0.CheckStateChanged
		m_SSI0MultipleRead = CheckMultipleReadSSI0.CheckState
		SetConfiguration()
	End Sub

	Private Sub CheckMultipleReadSSI1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckMultipleReadSSI1.CheckStateChanged
		m_SSI1MultipleRead = CheckMultipleReadSSI1.CheckState
		SetConfiguration()
	End Sub

	Private Sub ComboResolutionSSI0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboResolutionSSI0.SelectedIndexChanged
		' Index 12 gives resolution 13. A cleared selection (index -1) gives 0.
		m_SSI0Resolution = ComboResolutionSSI0.SelectedIndex + 1
		SetConfiguration()
	End Sub

	Private Sub ComboResolutionSSI1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboResolutionSSI1.SelectedIndexChanged
		m_SSI1Resolution = ComboResolutionSSI1.SelectedIndex + 1
		SetConfiguration()
	End Sub

	''' <summary>
	''' SSI0 is read here and then read again, together with SSI1, by UpdatePositions, so a failing
	''' read can show two message boxes.
	''' </summary>
	Private Sub CommandLesenSSI0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandLesenSSI0.Click
		Dim ErrorCode As Byte

		' Position SSI0 aktualisieren
		ErrorCode = S1417S04_GetSSI0Value(CARDNUMBER, m_PositionSSI0)
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		UpdatePositions()
	End Sub

	Private Sub CommandLesenSSI1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandLesenSSI1.Click
		Dim ErrorCode As Byte

		' Position SSI1 aktualisieren
		ErrorCode = S1417S04_GetSSI1Value(CARDNUMBER, m_PositionSSI1)
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		UpdatePositions()
	End Sub

	''' <summary>
	''' Takes the typed position, cuts it to the channel's resolution, writes it to the card, and
	''' corrects the text box if cutting changed it.
	''' </summary>
	Private Sub CommandSetzenSSI0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandSetzenSSI0.Click
		Dim ErrorCode As Byte
		Dim Config As UInteger
		Dim Value As UInteger

		' Definierte Position auslesen
		m_String = EditPositionSSI0.Text
		' Val returns 0 for text that does not start with a number, so an empty field sets
		' position 0. A negative number or one above the UInteger range sets position 0 too.
		Try
			' Val returns a Double, which is rounded on conversion to UInteger.
			m_PositionSSI0 = Val(m_String)
		Catch ex As OverflowException
			m_PositionSSI0 = 0
		End Try
		' Value keeps the number as entered, so the check below can tell whether masking changed
		' it.
		Value = m_PositionSSI0

		' Konfiguration und Aufloesung der Karte auslesen
		Config = 0
		' The driver returns the whole configuration word, and the low six bits of each half hold
		' that channel's resolution.
		ErrorCode = S1417S04_GetConf(CARDNUMBER, Config)
		' The resolution n then keeps only the low n bits of the entry through the mask (1L << n)
		' - 1. With n = 13 the mask is 8191, so an entry of 10000 becomes 1808, and n = 0 sets
		' position 0. The shift is done in Long so that the mask for n = 32 does not wrap.
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		' Aufloesung von SSI0 festhalten
		Config = Config And &H3FS

		' Definierte Position entsprechend anpassen
		m_PositionSSI0 = m_PositionSSI0 And (1L << CInt(Config)) - 1

		' In die Position zurückschreiben
		ErrorCode = S1417S04_SetSSI0Value(CARDNUMBER, m_PositionSSI0)
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		' Aktueller Zaehlerstand auslesen
		ErrorCode = S1417S04_GetSSI0Value(CARDNUMBER, Config)
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		' Aktuellen Zaehlerstand der Karte in Textfield updaten
		If Value <> m_PositionSSI0 Then
			' Only a masked value is written back; an entry that already fits is left as typed.
			m_String = Str(m_PositionSSI0)
			EditPositionSSI0.Text = m_String
		End If
	End Sub

	''' <summary>
	''' Same steps as CommandSetzenSSI0_Click, but for SSI1, whose resolution sits in bits 16..21.
	''' </summary>
	Private Sub CommandSetzenSSI1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandSetzenSSI1.Click
		Dim ErrorCode As Byte
		Dim Config As UInteger
		Dim Value As UInteger

		' Definierte Position auslesen
		m_String = EditPositionSSI1.Text
		Try
			m_PositionSSI1 = Val(m_String)
		Catch ex As OverflowException
			m_PositionSSI1 = 0
		End Try
		Value = m_PositionSSI1

		' Konfiguration und Aufloesung der Karte auslesen
		Config = 0
		ErrorCode = S1417S04_GetConf(CARDNUMBER, Config)
		' With the default word &H050D050D, shifting by 16 and masking leaves 13, the SSI1
		' resolution.
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		' Aufloesung von SSI1 festhalten
		Config = Config >> 16
		' After the shift by 16, SSI1 uses the same six-bit mask as SSI0.
		Config = Config And &H3FS

		' Definierte Position entsprechend anpassen
		m_PositionSSI1 = m_PositionSSI1 And (1L << CInt(Config)) - 1

		' In die Position zurückschreiben
		ErrorCode = S1417S04_SetSSI1Value(CARDNUMBER, m_PositionSSI1)
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		' Aktueller Zaehlerstand auslesen
		ErrorCode = S1417S04_GetSSI1Value(CARDNUMBER, Config)
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		' Aktuellen Zaehlerstand der Karte in Textfield updaten
		If Value <> m_PositionSSI1 Then
			m_String = Str(m_PositionSSI1)
			EditPositionSSI1.Text = m_String
		End If
	End Sub

	Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim NrCards As Byte
		Dim ErrorCode As Byte
		Dim SerialNumber As UInteger

		' Es darf nur eine Applikation die Treiber-DLL oeffnen
		' Deshalb ist alles bis auf weiteres in eine Funktion verpackt,
		' damit man sicherstellt, dass InitDevice mit DeInitDevice
		' zusammen aufgerufen wird
		ErrorCode = S1417S04_InitDevice()
		' Load continues after an InitDevice failure, so the later calls may report their own
		' errors as well.
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		m_PositionSSI0 = 0
		m_String = Str(m_PositionSSI0)
		EditPositionSSI0.Text = m_String

		m_PositionSSI1 = 0
		m_String = Str(m_PositionSSI1)
		EditPositionSSI1.Text = m_String

		m_SSI0MonoflopTime = 20
		' The spin bar runs inverted: spin value 63 minus time, so a time of 20 puts the bar at
		' 43.
		Spinmonoflopssi0.Value = 63 - m_SSI0MonoflopTime
		m_String = Str(m_SSI0MonoflopTime)
		EditMonoflopSSI0.Text = m_String

		m_SSI1MonoflopTime = 20
		Spinmonoflopssi1.Value = 63 - m_SSI1MonoflopTime
		m_String = Str(m_SSI1MonoflopTime)
		EditMonoflopSSI1.Text = m_String

		m_SSI1Gray = 0
		CheckGraySSI1.CheckState = m_SSI1Gray
		m_SSI1MultipleRead = 0
		CheckMultipleReadSSI1.CheckState = m_SSI1MultipleRead
		m_SSI1Resolution = 13
		' Setting SelectedIndex can raise SelectedIndexChanged, which already sends a
		' configuration built from the fields set so far.
		ComboResolutionSSI1.SelectedIndex = m_SSI1Resolution - 1

		m_SSI0Gray = 0
		CheckGraySSI0.CheckState = m_SSI0Gray
		m_SSI0MultipleRead = 0
		CheckMultipleReadSSI0.CheckState = m_SSI0MultipleRead
		m_SSI0Resolution = 13
		ComboResolutionSSI0.SelectedIndex = m_SSI0Resolution - 1

		' Sends the word again now that every field holds its default.
		SetConfiguration()

		' Positionen setzen, damit man diese nicht immer als
		' Standart annimmt
		ErrorCode = S1417S04_SetSSI0Value(CARDNUMBER, m_PositionSSI0)
		' Both positions are written as 0 so the card starts from a known count.
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		ErrorCode = S1417S04_SetSSI1Value(CARDNUMBER, m_PositionSSI1)
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		' Anzahl installierter Karten auslesen
		ErrorCode = S1417S04_GetCardCount(NrCards)
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		m_String = Str(NrCards)
		EditNrCards.Text = m_String

		' Seriennummer von Karte 0 auslesen
		ErrorCode = S1417S04_GetCardNumber(CARDNUMBER, SerialNumber)
		If ErrorCode Then
			ShowError(ErrorCode)
		End If

		m_String = Str(SerialNumber)
		EditSerialNumber.Text = m_String

	End Sub

	''' <summary>
	''' Clamps the bar value to 0..63 and inverts it back into a monoflop time, so 43 gives 20. It
	''' then sends the new configuration and rereads both positions.
	''' </summary>
	Private Sub Spinmonoflopssi0_Change(ByVal newScrollValue As Integer)
		' Wert nach oben begrenzen
		If newScrollValue > 63 Then newScrollValue = 63
		' Wert nach unten begrenzen
		If newScrollValue < 0 Then newScrollValue = 0

		m_SSI0MonoflopTime = 63 - newScrollValue
		m_String = Str(m_SSI0MonoflopTime)
		EditMonoflopSSI0.Text = m_String

		SetConfiguration()
		UpdatePositions()
	End Sub

	Private Sub Spinmonoflopssi1_Change(ByVal newScrollValue As Integer)
		' Wert nach oben begrenzen
		If newScrollValue > 63 Then newScrollValue = 63
		' Wert nach unten begrenzen
		If newScrollValue < 0 Then newScrollValue = 0

		m_SSI1MonoflopTime = 63 - newScrollValue
		m_String = Str(m_SSI1MonoflopTime)
		EditMonoflopSSI1.Text = m_String

		SetConfiguration()
		UpdatePositions()
	End Sub

	''' <summary>
	''' Acts only on EndScroll, so the configuration is sent once per finished scroll and not for
	''' each intermediate thumb position.
	''' </summary>
	Private Sub Spinmonoflopssi0_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Spinmonoflopssi0.Scroll
		Select Case eventArgs.Type
			Case System.Windows.Forms.ScrollEventType.EndScroll
				Spinmonoflopssi0_Change(eventArgs.NewValue)
		End Select
	End Sub

	Private Sub Spinmonoflopssi1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Spinmonoflopssi1.Scroll
		Select Case eventArgs.Type
			Case System.Windows.Forms.ScrollEventType.EndScroll
				Spinmonoflopssi1_Change(eventArgs.NewValue)
		End Select
	End Sub
End Class
