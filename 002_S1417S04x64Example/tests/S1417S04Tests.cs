/*
 * Runs the example form headless through xUnit and checks the results on the card through the
 * P/Invoke layer. Each test sets controls or clicks buttons, then reads the configuration or a
 * position back through helpers that assert a zero status. Environment variables set before
 * form.Show shape the device the form opens, and Dispose resets them after each test.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using S1417S04_x64_Example;
using Xunit;

namespace S1417S04x64Example.Tests
{
	/// <summary>
	/// Drives the form S1417S04 as a user would, against the driver stand-in in stubs/, and reads
	/// the card through S1417S04_X64_DLL. The stand-in is one card per process, so each test closes
	/// the driver again.
	/// </summary>
	public class S1417S04Tests : IDisposable
	{
		/// <summary>
		/// xUnit builds a new instance for each test, so each test gets a fresh, unshown form.
		/// </summary>
		private readonly S1417S04 form = new S1417S04();

		public void Dispose()
		{
			// The status is ignored because a test may already have closed the driver, as the
			// Beenden test does.
			S1417S04_X64_DLL.S1417S04_DeInitDevice();
			form.Dispose();
			// Clearing the variables keeps one test's device setup from reaching the next test.
			Environment.SetEnvironmentVariable("S1417S04_SERIAL", null);
			Environment.SetEnvironmentVariable("S1417S04_CARDS", null);
		}

		private T Find<T>(string name) where T : Control
		{
			// searchAllChildren true also finds controls inside nested containers. A missing name
			// throws IndexOutOfRangeException.
			return (T)form.Controls.Find(name, true)[0];
		}

		private static uint Conf()
		{
			uint value;
			Assert.Equal(0, S1417S04_X64_DLL.S1417S04_GetConf(0, out value));
			return value;
		}

		private static uint PositionSSI0()
		{
			uint value;
			Assert.Equal(0, S1417S04_X64_DLL.S1417S04_GetSSI0Value(0, out value));
			return value;
		}

		private static uint PositionSSI1()
		{
			uint value;
			Assert.Equal(0, S1417S04_X64_DLL.S1417S04_GetSSI1Value(0, out value));
			return value;
		}

		[Fact]
		public void StartConfiguresTheCardAndShowsIt()
		{
			Environment.SetEnvironmentVariable("S1417S04_SERIAL", "4711");
			form.Show();

			// The two 16-bit halves are equal, so both channels get the same start-up setting.
			Assert.Equal(0x050D050Du, Conf());
			Assert.Equal(0u, PositionSSI0());
			Assert.Equal(0u, PositionSSI1());
			Assert.Equal("1", Find<TextBox>("textBoxNrCards").Text);
			Assert.Equal("4711", Find<TextBox>("textBoxSerialNumber").Text);
		}

		[Fact]
		public void LesenShowsThePositionOnTheCard()
		{
			form.Show();
			S1417S04_X64_DLL.S1417S04_SetSSI0Value(0, 1234);
			Find<Button>("buttonReadSSI0").PerformClick();
			Assert.Equal("1234", Find<TextBox>("textBoxPositionSSI0").Text);

			S1417S04_X64_DLL.S1417S04_SetSSI1Value(0, 5678);
			Find<Button>("buttonReadSSI1").PerformClick();
			Assert.Equal("5678", Find<TextBox>("textBoxPositionSSI1").Text);
		}

		[Fact]
		public void SchreibenCutsTheEntryToTheResolution()
		{
			form.Show();
			Find<TextBox>("textBoxPositionSSI0").Text = "10000";
			Find<Button>("buttonWriteSSI0").PerformClick();
			// 10000 is 0x2710, and keeping its low 13 bits gives 10000 - 8192 = 1808. The value is
			// masked, not clamped.
			Assert.Equal(1808u, PositionSSI0());
			Assert.Equal("1808", Find<TextBox>("textBoxPositionSSI0").Text);

			S1417S04_X64_DLL.S1417S04_SetSSI1Value(0, 55);
			// An empty entry writes 0 and overwrites the 55 set just before.
			Find<TextBox>("textBoxPositionSSI1").Text = "";
			Find<Button>("buttonWriteSSI1").PerformClick();
			Assert.Equal(0u, PositionSSI1());
		}

		[Fact]
		public void SchreibenCutsSSI1ByItsOwnResolution()
		{
			form.Show();
			Find<ComboBox>("comboBoxResolutionSSI1").SelectedIndex = 19;
			Find<TextBox>("textBoxPositionSSI1").Text = "100000";
			Find<Button>("buttonWriteSSI1").PerformClick();
			// 100000 needs 17 bits, so the SSI1 resolution chosen here keeps it whole, unlike the
			// 13-bit mask seen for SSI0.
			Assert.Equal(100000u, PositionSSI1());
			Assert.Equal("100000", Find<TextBox>("textBoxPositionSSI1").Text);
		}

		[Fact]
		public void EachSettingLandsInItsOwnBits()
		{
			form.Show();
			Find<ComboBox>("comboBoxResolutionSSI0").SelectedIndex = 23;
			Find<NumericUpDown>("numericUpDownMonofloptimeSSI0").Value = 33;
			Find<CheckBox>("checkBoxMultipleReadSSI0").CheckState = CheckState.Checked;
			Find<ComboBox>("comboBoxResolutionSSI1").SelectedIndex = 6;
			Find<NumericUpDown>("numericUpDownMonofloptimeSSI1").Value = 3;
			Find<CheckBox>("checkBoxGraySSI1").CheckState = CheckState.Checked;

			// SSI0: 24 bits, monoflop 33, multiple read; SSI1: 7 bits, monoflop 3, Gray code
			Assert.Equal(0x20C71858u, Conf());
		}

		[Fact]
		public void BeendenClosesTheDriverAndTheForm()
		{
			form.Show();
			Find<Button>("buttonCancel").PerformClick();

			Assert.True(form.IsDisposed);
			// A second DeInit returns 2, which shows that closing the form had already shut the
			// driver down.
			Assert.Equal(2, S1417S04_X64_DLL.S1417S04_DeInitDevice());
		}

		[Fact]
		public void ADriverErrorIsShownInGerman()
		{
			var texts = new List<string>();
			// A Windows Forms timer ticks on the UI thread while the modal message box pumps
			// messages, so it can close the box and let form.Show return.
			var timer = new Timer { Interval = 50 };
			timer.Tick += delegate
			{
				foreach (Form box in Application.OpenForms.Cast<Form>().ToArray())
				{
					if (box.GetType().Name == "MessageBoxForm")
					{
						// This reads a private field through reflection, so it depends on the
						// runtime's message-box class having this name and field.
						texts.Add((string)box.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(box));
						box.Close();
					}
				}
			};
			// With zero cards reported, start-up takes the error path and shows a message box.
			Environment.SetEnvironmentVariable("S1417S04_CARDS", "0");
			timer.Start();
			form.Show();
			timer.Dispose();

			Assert.StartsWith("Es wurde keine SSI1417-S04 gefunden.", texts[0]);
		}
	}
}
