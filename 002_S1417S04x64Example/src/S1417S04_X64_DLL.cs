/*
 * Declares the native entry points of the x64 card driver for managed callers. Each static extern
 * method binds by its own name to a function of the same name in S1417S04_X64_DLL.dll, which is
 * loaded on the first call. Values come back through out parameters, and the returned byte is the
 * status.
 */
using System.Runtime.InteropServices;


namespace S1417S04_x64_Example
{
	/// <summary>
	/// Functions exported by the x64 driver S1417S04_X64_DLL.dll. Each returns the driver's error
	/// code, 0 on success.
	/// </summary>
	public class S1417S04_X64_DLL
	{
		/// <summary>
		/// The default DllImport settings apply, so the calling convention is Winapi and ANSI
		/// marshalling is used, although no strings are passed.
		/// </summary>
		[DllImport("S1417S04_X64_DLL.dll")]
		public static extern byte S1417S04_InitDevice();

		[DllImport("S1417S04_X64_DLL.dll")]
		public static extern byte S1417S04_DeInitDevice();

		/// <summary>
		/// The tests address the single card they use as index 0 in the Card parameter of the other
		/// calls.
		/// </summary>
		[DllImport("S1417S04_X64_DLL.dll")]
		public static extern byte S1417S04_GetCardCount(out byte NrCards);

		[DllImport("S1417S04_X64_DLL.dll")]
		public static extern byte S1417S04_GetCardNumber(byte Card, out uint SerialNumber);

		[DllImport("S1417S04_X64_DLL.dll")]
		public static extern byte S1417S04_SetConf(byte Card, uint Config);

		[DllImport("S1417S04_X64_DLL.dll")]
		public static extern byte S1417S04_GetConf(byte Card, out uint Config);

		[DllImport("S1417S04_X64_DLL.dll")]
		public static extern byte S1417S04_SetSSI0Value(byte Card, uint Value);

		[DllImport("S1417S04_X64_DLL.dll")]
		public static extern byte S1417S04_GetSSI0Value(byte Card, out uint Value);

		[DllImport("S1417S04_X64_DLL.dll")]
		public static extern byte S1417S04_SetSSI1Value(byte Card, uint Value);

		[DllImport("S1417S04_X64_DLL.dll")]
		public static extern byte S1417S04_GetSSI1Value(byte Card, out uint Value);
	}
}
