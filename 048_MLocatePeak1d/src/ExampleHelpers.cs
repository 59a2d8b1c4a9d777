using System;
using System.Windows.Forms;

namespace MLocatePeak1d
{
	/// <summary>
	/// Provide a set of method to use in Matrox ActiveMIL / C# examples.
	/// </summary>
	internal sealed class ExampleHelpers
	{
		/// <summary>
		/// Increments the step number and modifies example's label accordingly, using "Step x".
		/// </summary>
		/// <param name="Example">The example form to which label out text is being sent.</param>
		public static void AdjustStepNumber(frmExample Example)
		{
			// Callers read StepNumber after this call, so the label and the switch always agree.
			Example.StepNumber = Example.StepNumber + 1;
			Example.lblStep.Text = "Step " + Example.StepNumber + ":";
		}

		/// <summary>
		/// Sets both the size of the image buffer and example window using information extracted from the digitizer.
		/// </summary>
		/// <param name="Example">The example form to set the size of.</param>
		/// <param name="Digitizer">The driver of the local frame grabber.</param>
		/// <param name="ImageBuffer">The image to allocate accordingly.</param>
		public static void AdjustFormFromDigScale(frmExample Example, AxMatrox.ActiveMIL.AxMDigitizer Digitizer, AxMatrox.ActiveMIL.AxMImage ImageBuffer)
		{
			// Records whether the buffer was allocated on entry. It is reallocated at the new size
			// only in that case, and an unallocated buffer stays unallocated.
			bool Realloc = false;
			// Adjust Display size before displaying
			Example.Display.Width = Convert.ToInt32(Digitizer.SizeX * Digitizer.ScaleX);
			Example.Display.Height = Convert.ToInt32(Digitizer.SizeY * Digitizer.ScaleY);
			if (ImageBuffer.IsAllocated) {
				Realloc = true;
				ImageBuffer.Free();
			}
			ImageBuffer.SizeX = Convert.ToInt32(Digitizer.SizeX * Digitizer.ScaleX);
			ImageBuffer.SizeY = Convert.ToInt32(Digitizer.SizeY * Digitizer.ScaleY);
			ImageBuffer.NumberOfBands = Digitizer.NumberOfBands;
			if (Realloc) {
				ImageBuffer.Allocate();
			}
			SetFormSize(Example);
		}

		/// <summary>
		/// Sets both the size of the image buffer and example window using information extracted from the digitizer.
		/// </summary>
		/// <param name="Example">The example form to adjust the size of.</param>
		/// <param name="Digitizer">The driver of the local frame grabber.</param>
		/// <param name="ImageBuffer">The image to allocate accordingly.</param>
		public static void AdjustFormFromDigSize(frmExample Example, AxMatrox.ActiveMIL.AxMDigitizer Digitizer, AxMatrox.ActiveMIL.AxMImage ImageBuffer)
		{
			bool Realloc = false;
			// Adjust Display size before displaying
			Example.Display.Width = Digitizer.SizeX;
			Example.Display.Height = Digitizer.SizeY;
			if (ImageBuffer.IsAllocated) {
				Realloc = true;
				ImageBuffer.Free();
			}
			ImageBuffer.SizeX = Digitizer.SizeX;
			ImageBuffer.SizeY = Digitizer.SizeY;
			if (Realloc) {
				ImageBuffer.Allocate();
			}
			SetFormSize(Example);
		}

		/// <summary>
		/// Sets the example form size using information grabbed from the image file and the histogram window.
		/// </summary>
		/// <param name="Example">The example form to set the size of.</param>
		/// <param name="lstHistogram">The histogram window, which size must remain fixed.</param>
		/// <param name="ImageBuffer">The image size to inquire.</param>
		/// <param name="filename">The filename of the image to grab the size of.</param>
		public static void AdjustFormFromHistogram(frmExample Example, System.Windows.Forms.ListBox lstHistogram, AxMatrox.ActiveMIL.AxMImage ImageBuffer, string filename)
		{
			// Adjust Display size before displaying
			Example.Display.Width = ImageBuffer.FileInquire(filename, Matrox.ActiveMIL.ImParameterConstants.M_SIZE_X);
			Example.Display.Height = ImageBuffer.FileInquire(filename, Matrox.ActiveMIL.ImParameterConstants.M_SIZE_Y);
			// The form must fit the display plus the histogram with equal margins, and also the
			// step label to Next button row. The wider of the two wins.
			int Size1 = Example.Display.Width + lstHistogram.Width + 2 * lstHistogram.Left;
			int Size2 = Example.cmdNext.Left + Example.cmdNext.Width + Example.lblStep.Left;
			if (Size2 > Size1) {
				Example.Width = Size2 + 8;
			}
			else {
				Example.Width = Size1 + 8;
			}
			// Case when histogram is taller than image (we size the form from the histogram)
			if (Example.Display.Height < lstHistogram.Height) {
				Example.Height = Example.Display.Top + lstHistogram.Height + Example.lblStep.Left + 34;
			}
			// Case when image is at least as tall as histogram (we adjust histogram)
			else {
				Example.Height = Example.Display.Top + Example.Display.Height + Example.lblStep.Left + 34;
				lstHistogram.Height = Example.Display.Height;
			}
		}

		/// <summary>
		/// Sets the example form size using information grabbed from the image file.
		/// </summary>
		/// <param name="Example">The example form to set the size of.</param>
		/// <param name="ImageBuffer">The image size to inquire.</param>
		/// <param name="FileName">The filename of the image to grab the size of.  Set to "" if the actual size of the image buffer is to be used instead.</param>
		public static void AdjustFormFromImage(frmExample Example, AxMatrox.ActiveMIL.AxMImage ImageBuffer, string FileName, double XFactor, double YFactor)
		{
			// An empty FileName means the buffer's own allocated size is used. frmExample always
			// passes "".
			if (FileName != "") {
				Example.Display.Width = ImageBuffer.FileInquire(FileName, Matrox.ActiveMIL.ImParameterConstants.M_SIZE_X);
				Example.Display.Height = ImageBuffer.FileInquire(FileName, Matrox.ActiveMIL.ImParameterConstants.M_SIZE_Y);
			}
			else {
				Example.Display.Width = ImageBuffer.SizeX;
				Example.Display.Height = ImageBuffer.SizeY;
			}
			// The factors apply after the base size is chosen, so 640 * 0.5 gives a 320-pixel-wide
			// display.
			Example.Display.Width = Convert.ToInt32(Example.Display.Width * XFactor);
			Example.Display.Height = Convert.ToInt32(Example.Display.Height * YFactor);
			SetFormSize(Example);
		}

		/// <summary>
		/// Sets the example form size according to information previously stored in the Display.Width and Display.Height attributes.
		/// </summary>
		/// <param name="Example">The example form to set the size of.</param>
		private static void SetFormSize(frmExample Example)
		{
			// The display gets a margin of Display.Left on both sides. lblStep.Left serves as the
			// right margin of the button row and as the bottom margin.
			int Size1 = Example.Display.Width + 2 * Example.Display.Left;
			int Size2 = Example.cmdNext.Left + Example.cmdNext.Width + Example.lblStep.Left;
			if (Size2 > Size1) {
				Example.Width = Size2 + 8;
			} else {
				Example.Width = Size1 + 8;
			}
			Example.Height = Example.Display.Top + Example.Display.Height + Example.lblStep.Left + 34;
		}
	}
}
