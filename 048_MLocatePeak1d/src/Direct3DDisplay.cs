using System;
using System.Runtime.InteropServices;

namespace MLocatePeak1d
{
	/// <summary>
	/// Access a Direct 3D window.
	/// </summary>
	public class Direct3DDisplay
	{
		/// <summary>
		/// The same native entry point is declared with 32-bit and 64-bit integer parameters. The
		/// constructor picks one to match the process bitness.
		/// </summary>
		[DllImport("MdispD3D.dll", EntryPoint="MdispD3DAlloc")]
		private static extern IntPtr AllocateDirect3DDisplay32(Int32 DepthImageMilID, Int32 IntensityImageMilID, Int32 DisplaySizeX, Int32 DisplaySizeY, Double ScaleX, Double ScaleY, Double SizeZ);
		[DllImport("MdispD3D.dll", EntryPoint="MdispD3DAlloc")]
		private static extern IntPtr AllocateDirect3DDisplay64(Int64 DepthImageMilID, Int64 IntensityImageMilID, Int64 DisplaySizeX, Int64 DisplaySizeY, Double ScaleX, Double ScaleY, Double SizeZ);
		[DllImport("MdispD3D.dll", EntryPoint="MdispD3DShow")]
		private static extern void ShowDirect3DDisplay(IntPtr DisplayHandle);
		[DllImport("MdispD3D.dll", EntryPoint="MdispD3DHide")]
		private static extern void HideDirect3DDisplay(IntPtr DisplayHandle);
		[DllImport("MdispD3D.dll", EntryPoint="MdispD3DFree")]
		private static extern void FreeDirect3DDisplay(IntPtr DisplayHandle);

		/// <summary>
		/// Zero means "no display". Show, Hide and Free all test for it.
		/// </summary>
		private IntPtr DisplayHandle = IntPtr.Zero;

		/// <summary>
		/// Initialization.
		/// </summary>
		/// <param name="DepthImage">An already allocated AxMImage object.</param>
		/// <param name="IntensityImage">An already allocated AxMImage object.</param>
		/// <param name="DisplaySizeX">Width of the 3d display window.</param>
		/// <param name="DisplaySizeY">Height of the 3d display window.</param>
		/// <param name="ScaleX">X-scaling coefficient (between 0.0 and 1.0).</param>
		/// <param name="ScaleY">Y-scaling coefficient (between 0.0 and 1.0), often larger than X scaling.</param>
		/// <param name="SizeZ">Movement coefficient, along the Z-axis, relative to the grey level normalized between 0.0 and 1.0; it is a signed value so that it can be positive or negative.</param>
		public Direct3DDisplay(ref AxMatrox.ActiveMIL.AxMImage DepthImage, ref AxMatrox.ActiveMIL.AxMImage IntensityImage, int DisplaySizeX, int DisplaySizeY, double ScaleX, double ScaleY, double SizeZ)
		{
			// Creates a D3D display
			try {
				// IntPtr.Size is 8 only in a 64-bit process.
				if (IntPtr.Size == 8) {
					DisplayHandle = AllocateDirect3DDisplay64(DepthImage.MilID, IntensityImage.MilID, DisplaySizeX, DisplaySizeY, ScaleX, ScaleY, SizeZ);
				}
				else {
					DisplayHandle = AllocateDirect3DDisplay32(DepthImage.MilID, IntensityImage.MilID, DisplaySizeX, DisplaySizeY, ScaleX, ScaleY, SizeZ);
				}
			}
			catch {
				// Any failure, including a missing MdispD3D.dll, leaves the handle zero for
				// callers to test.
				DisplayHandle = IntPtr.Zero;
			}
		}

		/// <summary>
		/// Finalization, will free the display.
		/// </summary>
		~Direct3DDisplay()
		{
			// There is no Dispose, so the native display is released only when the garbage
			// collector finalizes this object.
			Free();
		}

		/// <summary>
		/// Displays the 3d display.
		/// </summary>
		public void Show()
		{
			if (!(DisplayHandle.Equals(IntPtr.Zero))) {
				ShowDirect3DDisplay(DisplayHandle);			
			}
		}

		/// <summary>
		/// Hides the 3d display.
		/// </summary>
		public void Hide()
		{
			if (!(DisplayHandle.Equals(IntPtr.Zero))) {
				HideDirect3DDisplay(DisplayHandle);			
			}
		}

		/// <summary>
		/// Returns a handle for the display, IntPtr.Zero if it was not initialized successfully.
		/// </summary>
		public IntPtr Handle {
			get {
				return DisplayHandle;
			}
		}

		/// <summary>
		/// Frees the display.
		/// </summary>
		private void Free()
		{
			if (!(DisplayHandle.Equals(IntPtr.Zero))) {
				FreeDirect3DDisplay(DisplayHandle);
				// Zeroing the handle keeps a second Free from freeing it twice and turns Show and
				// Hide into no-ops.
				DisplayHandle = IntPtr.Zero;
			}
		}
	}
}
