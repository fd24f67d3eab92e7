using System.Runtime.InteropServices;

namespace Dramelio.Controls
{
	/// <summary>
	/// Win32 RECT, filled by GetWindowRect and GetClientRect (screen or client coordinates).
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct Rect
	{
		public int left;
		public int top;
		public int right;
		public int bottom;
	}
}
