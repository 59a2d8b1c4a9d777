/*
 * Runs a step-by-step demo on a laser-line video and its still frame. Load reads the sequence's
 * frame count and frame rate, sizes ImageSource from the still, and gives ImagePositions and
 * ImageIntensity one row per frame. Each Next click raises StepNumber through
 * ExampleHelpers.AdjustStepNumber and then switches on it. Step 2 runs LocatePeak1d on every
 * frame, step 3 redraws the stored points, and step 4 shows the results in a Direct3DDisplay or
 * falls back to a scaled 2D height image. Any other step closes the form.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace MLocatePeak1d {
	public class frmExample : System.Windows.Forms.Form {
		// Source images
		private const string SEQUENCE_FILE = "HandWithLaser.avi";
		private const string IMAGE_FILE = "HandWithLaserFrame.mim";
		private const int MAX_LINE_WIDTH = 10;
		private const int MIN_INTENSITY = 100;
		// Destination image constants
		private const int NB_FIXED_POINT = 4;
		// 3D display constants
		private const int D3D_DISPLAY_SIZE_X = 640;
		private const int D3D_DISPLAY_SIZE_Y = 480;
		private const double D3D_MESH_SCALING_X = 1.0;
		/// <summary>
		/// Tied to NB_FIXED_POINT, which is also passed to Draw. With 100 frames, the fallback
		/// destination image gets 100 × 4 = 400 rows.
		/// </summary>
		private const double D3D_MESH_SCALING_Y = (double)NB_FIXED_POINT;
		/// <summary>
		/// Direct3DDisplay documents SizeZ as signed, so a negative value reverses the height
		/// direction.
		/// </summary>
		private const double D3D_MESH_SCALING_Z = -0.2;

		private System.ComponentModel.IContainer components;
		internal System.Windows.Forms.Label lblComment;
		internal System.Windows.Forms.Label lblStep;
		internal System.Windows.Forms.Button cmdNext;
		internal AxMatrox.ActiveMIL.AxMSystem System1;
		internal AxMatrox.ActiveMIL.AxMImage ImageIntensity;
		/// <summary>
		/// Holds one row per frame at 16 bits. ImageProcessing1 fills it, and ImageProcessing2
		/// first works on it in place because its source and destination are both ImagePositions.
		/// </summary>
		internal AxMatrox.ActiveMIL.AxMImage ImagePositions;
		internal AxMatrox.ActiveMIL.AxMImage ImageDestination;
		internal AxMatrox.ActiveMIL.AxMImage ImageSource;
		internal AxMatrox.ActiveMIL.AxMApplication Application1;
		internal AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing ImageProcessing1;
		internal AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing ImageProcessing2;
		internal AxMatrox.ActiveMIL.AxMDisplay Display;

		string FileLocation;
		/// <summary>
		/// NbFramesTotal sets the row count of both result buffers and the bound of both frame
		/// loops. FrameRate sets the pace of playback.
		/// </summary>
		int NbFramesTotal, FrameRate;
		int ImageExtremeMinimum, ImageExtremeMaximum;

		double TimeWait;
		/// <summary>
		/// Sums only the timed processing part of each frame, so reading and waiting are left out
		/// of the reported speed.
		/// </summary>
		double TotalTime = 0;
		double EndTime;

		Matrox.ActiveMIL.IAVIFileHandler AVIHandler;
		Matrox.ActiveMIL.IApplicationTimer Timer;
		Direct3DDisplay D3DDisplay;

		[STAThread]
		public static void Main()
		{
			Application.Run(new frmExample());
		}

		/// <summary>
		/// Starts at 1 so the first click makes it 2. When an error sets it to 0, the next click
		/// makes it 1, which reaches the default case and closes the form.
		/// </summary>
		public int StepNumber = 1;

		public frmExample()
		{
			// This call is required by the Windows Form Designer.
			InitializeComponent();
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing) {
				if (components != null) {
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmExample));
			this.lblComment = new System.Windows.Forms.Label();
			this.lblStep = new System.Windows.Forms.Label();
			this.cmdNext = new System.Windows.Forms.Button();
			this.Display = new AxMatrox.ActiveMIL.AxMDisplay();
			this.ImageSource = new AxMatrox.ActiveMIL.AxMImage();
			this.ImageDestination = new AxMatrox.ActiveMIL.AxMImage();
			this.ImagePositions = new AxMatrox.ActiveMIL.AxMImage();
			this.ImageIntensity = new AxMatrox.ActiveMIL.AxMImage();
			this.System1 = new AxMatrox.ActiveMIL.AxMSystem();
			this.Application1 = new AxMatrox.ActiveMIL.AxMApplication();
			this.ImageProcessing1 = new AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing();
			this.ImageProcessing2 = new AxMatrox.ActiveMIL.ImageProcessing.AxMImageProcessing();
			((System.ComponentModel.ISupportInitialize)(this.Display)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ImageSource)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ImageDestination)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ImagePositions)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ImageIntensity)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.System1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.Application1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ImageProcessing1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ImageProcessing2)).BeginInit();
			this.SuspendLayout();
			// 
			// lblComment
			// 
			this.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.lblComment.Location = new System.Drawing.Point(8, 24);
			this.lblComment.Name = "lblComment";
			this.lblComment.Size = new System.Drawing.Size(400, 40);
			this.lblComment.TabIndex = 14;
			// 
			// lblStep
			// 
			this.lblStep.Location = new System.Drawing.Point(8, 8);
			this.lblStep.Name = "lblStep";
			this.lblStep.Size = new System.Drawing.Size(100, 16);
			this.lblStep.TabIndex = 13;
			this.lblStep.Text = "Step 1";
			// 
			// cmdNext
			// 
			this.cmdNext.Location = new System.Drawing.Point(416, 24);
			this.cmdNext.Name = "cmdNext";
			this.cmdNext.Size = new System.Drawing.Size(75, 23);
			this.cmdNext.TabIndex = 12;
			this.cmdNext.Text = "&Next >>";
			this.cmdNext.Click += new System.EventHandler(this.cmdNext_Click);
			// 
			// Display
			// 
			this.Display.Enabled = true;
			this.Display.Location = new System.Drawing.Point(8, 67);
			this.Display.Name = "Display";
			this.Display.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("Display.OcxState")));
			this.Display.Image = this.ImageSource;
			this.Display.Size = new System.Drawing.Size(480, 384);
			this.Display.TabIndex = 23;
			// 
			// ImageSource
			// 
			this.ImageSource.Enabled = true;
			this.ImageSource.Location = new System.Drawing.Point(494, 215);
			this.ImageSource.Name = "ImageSource";
			this.ImageSource.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("ImageSource.OcxState")));
			this.ImageSource.Size = new System.Drawing.Size(32, 32);
			this.ImageSource.TabIndex = 22;
			this.ImageSource.Visible = false;
			// 
			// ImageDestination
			// 
			this.ImageDestination.Enabled = true;
			this.ImageDestination.Location = new System.Drawing.Point(532, 215);
			this.ImageDestination.Name = "ImageDestination";
			this.ImageDestination.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("ImageDestination.OcxState")));
			this.ImageDestination.Size = new System.Drawing.Size(32, 32);
			this.ImageDestination.TabIndex = 21;
			this.ImageDestination.Visible = false;
			// 
			// ImagePositions
			// 
			this.ImagePositions.Enabled = true;
			this.ImagePositions.Location = new System.Drawing.Point(494, 253);
			this.ImagePositions.Name = "ImagePositions";
			this.ImagePositions.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("ImagePositions.OcxState")));
			this.ImagePositions.DataDepth = 16;
			this.ImagePositions.Size = new System.Drawing.Size(32, 32);
			this.ImagePositions.TabIndex = 20;
			this.ImagePositions.Visible = false;
			// 
			// ImageIntensity
			// 
			this.ImageIntensity.Enabled = true;
			this.ImageIntensity.Location = new System.Drawing.Point(532, 253);
			this.ImageIntensity.Name = "ImageIntensity";
			this.ImageIntensity.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("ImageIntensity.OcxState")));
			this.ImageIntensity.Size = new System.Drawing.Size(32, 32);
			this.ImageIntensity.TabIndex = 19;
			this.ImageIntensity.Visible = false;
			// 
			// System1
			// 
			this.System1.Enabled = true;
			this.System1.Location = new System.Drawing.Point(494, 177);
			this.System1.Name = "System1";
			this.System1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("System1.OcxState")));
			this.System1.Size = new System.Drawing.Size(32, 32);
			this.System1.TabIndex = 16;
			this.System1.Visible = false;
			// 
			// Application1
			// 
			this.Application1.Enabled = true;
			this.Application1.Location = new System.Drawing.Point(494, 139);
			this.Application1.Name = "Application1";
			this.Application1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("Application1.OcxState")));
			this.Application1.Size = new System.Drawing.Size(32, 32);
			this.Application1.TabIndex = 24;
			this.Application1.Visible = false;
			// 
			// ImageProcessing1
			// 
			this.ImageProcessing1.Enabled = true;
			this.ImageProcessing1.Location = new System.Drawing.Point(494, 291);
			this.ImageProcessing1.Name = "ImageProcessing1";
			this.ImageProcessing1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("ImageProcessing1.OcxState")));
			this.ImageProcessing1.Source1 = this.ImageSource;
			this.ImageProcessing1.Destination1 = this.ImagePositions;
			this.ImageProcessing1.Destination2 = this.ImageIntensity;
			this.ImageProcessing1.Size = new System.Drawing.Size(32, 32);
			this.ImageProcessing1.TabIndex = 25;
			this.ImageProcessing1.Visible = false;
			// 
			// ImageProcessing2
			// 
			this.ImageProcessing2.Enabled = true;
			this.ImageProcessing2.Location = new System.Drawing.Point(532, 291);
			this.ImageProcessing2.Name = "ImageProcessing2";
			this.ImageProcessing2.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("ImageProcessing2.OcxState")));
			this.ImageProcessing2.Source1 = this.ImagePositions;
			this.ImageProcessing2.Destination1 = this.ImagePositions;
			this.ImageProcessing2.Size = new System.Drawing.Size(32, 32);
			this.ImageProcessing2.TabIndex = 26;
			this.ImageProcessing2.Visible = false;
			// 
			// frmExample
			// 
			this.AcceptButton = this.cmdNext;
			this.AutoScaleDimensions = new System.Drawing.SizeF(6.0F, 13.0F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(564, 458);
			this.Controls.Add(this.ImageProcessing2);
			this.Controls.Add(this.ImageProcessing1);
			this.Controls.Add(this.Application1);
			this.Controls.Add(this.Display);
			this.Controls.Add(this.ImageSource);
			this.Controls.Add(this.ImageDestination);
			this.Controls.Add(this.ImagePositions);
			this.Controls.Add(this.ImageIntensity);
			this.Controls.Add(this.System1);
			this.Controls.Add(this.lblComment);
			this.Controls.Add(this.lblStep);
			this.Controls.Add(this.cmdNext);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "frmExample";
			this.Text = "MLocatePeak1d";
			this.Load += new System.EventHandler(this.frmExample_Load);
			((System.ComponentModel.ISupportInitialize)(this.Display)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ImageSource)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ImageDestination)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ImagePositions)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ImageIntensity)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.System1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.Application1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ImageProcessing1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ImageProcessing2)).EndInit();
			this.ResumeLayout(false);
		}
		#endregion

		private void frmExample_Load(System.Object sender, System.EventArgs e)
		{
			try {
				// Retrieve file location
				FileLocation = Application1.ActiveMILImagesPath;
				// Open AVI import stream (after initializing global variables)
				AVIHandler = new Matrox.ActiveMIL.MAVIFileHandlerClass();
				NbFramesTotal = ImageSource.FileInquire((FileLocation + SEQUENCE_FILE), Matrox.ActiveMIL.ImParameterConstants.M_NUMBER_OF_IMAGE);
				FrameRate = ImageSource.FileInquire((FileLocation + SEQUENCE_FILE), Matrox.ActiveMIL.ImParameterConstants.M_FRAME_RATE);
				// The buffer is freed before its size changes and is allocated again afterwards,
				// the same order ExampleHelpers uses.
				ImageSource.Free();
				// Restore original image, using desired size
				ImageSource.SizeX = ImageSource.FileInquire((FileLocation + IMAGE_FILE), Matrox.ActiveMIL.ImParameterConstants.M_SIZE_X);
				ImageSource.SizeY = ImageSource.FileInquire((FileLocation + IMAGE_FILE), Matrox.ActiveMIL.ImParameterConstants.M_SIZE_Y);
				ImageSource.Allocate();
				// Allocate buffers for laser peak positions and intensities along lines
				ImagePositions.Free();
				// Width follows the still image and height follows the frame count. For example, a
				// 640-pixel-wide image with 100 frames gives 640 × 100 buffers.
				ImagePositions.SizeX = ImageSource.SizeX;
				ImagePositions.SizeY = NbFramesTotal;
				ImagePositions.Allocate();
				ImageIntensity.Free();
				ImageIntensity.SizeX = ImageSource.SizeX;
				ImageIntensity.SizeY = NbFramesTotal;
				ImageIntensity.Allocate();
				// Set desktop position
				SetDesktopLocation(0, 0);
				// Adjust Display size before displaying
				ImageDestination.Load((FileLocation + IMAGE_FILE), true);
				// The still image is loaded only so the form can be sized from it. The empty file
				// name makes AdjustFormFromImage use the buffer's own size, and the buffer is
				// cleared right after.
				ExampleHelpers.AdjustFormFromImage(this, ImageDestination, "", 1.0, 1.0);
				ImageDestination.Clear();
				// Get a handle to the Application1 object timer
				Timer = Application1.Timer;
				lblComment.Text = "This example will process a sequence of images to find their peak locations, then reconstruct the height of a 3d object using these results.\nClick the <Next> button or press <Enter> to continue.";
				// Set desktop position
				SetDesktopLocation(0, 0);
			}
			catch (Exception Ex) {
				// Shows the error message and arranges for the next click to close the form.
				StepNumber = 0;
				lblComment.Text = Ex.Message + "\nClick the <Next> button or press <Enter> to end.";
				lblComment.Update();
			}
		}

		private void cmdNext_Click(System.Object sender, System.EventArgs e)
		{
			// The step number is raised before the switch, so the cases match the value after the
			// click.
			ExampleHelpers.AdjustStepNumber(this);
			Matrox.ActiveMIL.DispSynchronizationModeConstants DispSynchronizationMode;
			int i, n;

			switch (StepNumber) {
				case 2 :
					EnableControls(false);
					lblComment.Text = "Processing the sequence...";
					lblComment.Update();
					// Open AVI import stream
					AVIHandler.Open((FileLocation + SEQUENCE_FILE), Matrox.ActiveMIL.AVIFileFormatConstants.M_AVI_FILE, Matrox.ActiveMIL.AVIOpenOperationConstants.M_READ);

					// Calibrate path detection
					ImageProcessing1.LocatePeak1d(true, 0, MAX_LINE_WIDTH, MIN_INTENSITY, 16420);

					// Read sequence
					DispSynchronizationMode = Display.UpdateSynchronizationMode;
					// The previous mode is saved first and restored once the loop ends.
					Display.UpdateSynchronizationMode = Matrox.ActiveMIL.DispSynchronizationModeConstants.M_REALTIME;
					for (i = 0; i < NbFramesTotal; i++) {
						// Reads frame i into the control named ImageSource. The same index i goes
						// to LocatePeak1d, which matches the one-row-per-frame buffers.
						AVIHandler.Read("ImageSource", i, 1);
						// Process
						Timer.SynchronizationMode = Matrox.ActiveMIL.AppTimerSynchronizationModeConstants.M_NONE;
						Timer.Reset();
						ImageProcessing1.LocatePeak1d(true, i, MAX_LINE_WIDTH, MIN_INTENSITY, 16420);
						// Update chronometer and wait
						EndTime = Timer.Read();
						TotalTime = TotalTime + EndTime;
						TimeWait = Timer.Read();
						// The wait is the frame period minus the time already spent. For example,
						// at 30 fps with 0.01 s spent, the wait is 0.0333 − 0.01 ≈ 0.023 s.
						TimeWait = (1.0 / FrameRate) - TimeWait;
						Timer.SynchronizationMode = Matrox.ActiveMIL.AppTimerSynchronizationModeConstants.M_DEFAULT;
						Timer.Wait(TimeWait);
					}
					AVIHandler.Close();
					Display.UpdateSynchronizationMode = DispSynchronizationMode;

					// For example, 100 frames in 2.5 s reads as 25 ms per frame.
					lblComment.Text = NbFramesTotal + " frames processed in " + Math.Round(TotalTime, 2) + " s  (" + Math.Round((TotalTime / NbFramesTotal) * 1000, 2) + " ms / frame).\nClick the <Next> button or press <Enter> to display reconstructed images.";
					lblComment.Update();
					EnableControls(true);
					break;
				case 3 :
					EnableControls(false);
					lblComment.Text = "Displaying reconstructed images...";
					lblComment.Update();
					try {
						// Change display buffer
						Display.Image = ImageDestination;
						// Display computed paths
						DispSynchronizationMode = Display.UpdateSynchronizationMode;
						Display.UpdateSynchronizationMode = Matrox.ActiveMIL.DispSynchronizationModeConstants.M_REALTIME;
						for (n = 0; n < NbFramesTotal; n++) {
							// For each row n, ImageSource is cleared, that row's points are drawn
							// into it, and the result is copied to the displayed ImageDestination.
							ImageSource.Clear();
							ImageProcessing1.Draw(ImageSource, Matrox.ActiveMIL.ImageProcessing.ImpDrawOperationConstants.M_COLOR_SET | Matrox.ActiveMIL.ImageProcessing.ImpDrawOperationConstants.M_POINT, n, 1.0, NB_FIXED_POINT);
							ImageDestination.Copy(ImageSource);
						}
						Display.UpdateSynchronizationMode = DispSynchronizationMode;
						lblComment.Text = "Click the <Next> button or press <Enter> to display the height buffer.";
						lblComment.Update();
					}
					catch (Exception Ex) {
						StepNumber = 0;
						lblComment.Text = Ex.Message + "\nClick the <Next> button or press <Enter> to end.";
						lblComment.Update();
					}
					EnableControls(true);
					break;
				case 4 :
					EnableControls(false);
					lblComment.Text = "";
					lblComment.Update();
					// Display the height buffer
					D3DDisplay = new Direct3DDisplay(ref ImagePositions, ref ImageIntensity, D3D_DISPLAY_SIZE_X, D3D_DISPLAY_SIZE_Y, D3D_MESH_SCALING_X, D3D_MESH_SCALING_Y, D3D_MESH_SCALING_Z);
					if (!(D3DDisplay.Handle.Equals(IntPtr.Zero))) {
						// Hide the 2d display
						Display.Hide();
						// Show the 3d display
						D3DDisplay.Show();
					}
					else {
						lblComment.Text = "Displaying the height buffer.\n";
						lblComment.Update();
						// Calculate useful maxima
						ImageProcessing2.CalculateStats(Matrox.ActiveMIL.ImageProcessing.ImpStatTypeConstants.M_POS_MIN_POINT|
							Matrox.ActiveMIL.ImageProcessing.ImpStatTypeConstants.M_POS_MAX_POINT, Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants.impLessThan, 65535.0, 0.0);
						// The stats are limited to values below 65535, so pixels equal to 65535
						// don't count toward the minimum or the maximum.
						ImageExtremeMinimum = Convert.ToInt32(ImageProcessing2.Results.Stats.Minimum);
						ImageExtremeMaximum = Convert.ToInt32(ImageProcessing2.Results.Stats.Maximum);

						// Allocate destination buffer
						ImageDestination.Free();
						// The width stays at scale 1.0, and the height is multiplied by the Y mesh
						// factor, so each frame row spans four rows.
						ImageDestination.SizeX = Convert.ToInt32(ImagePositions.SizeX * D3D_MESH_SCALING_X);
						ImageDestination.SizeY = Convert.ToInt32(ImagePositions.SizeY * D3D_MESH_SCALING_Y);
						ImageDestination.Allocate();

						// Adjust Display size before displaying
						ExampleHelpers.AdjustFormFromImage(this, ImageDestination, "", 1.0, 1.0);
						// Clip to nearest specified value
						ImageProcessing2.Clip(Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants.impGreaterThan, ImageExtremeMaximum, 0, ImageExtremeMaximum, 0);
						// Subtract the image minimum
						ImageProcessing2.Source2 = ImageExtremeMinimum;
						// After clipping, subtracting the minimum moves the range to start at
						// zero.
						ImageProcessing2.Subtract();
						// Divide by an appropriate coefficient
						ImageProcessing2.Source2 = (ImageExtremeMaximum - ImageExtremeMinimum) / (255.0) + 1.0;
						// The divisor is range/255 + 1, so it is at least 1 even when the range is
						// zero. For example, with min 1000 and max 6100 the divisor is 5100/255 +
						// 1 = 21, and 5100 becomes about 242.
						ImageProcessing2.Divide();
						// Resize
						ImageProcessing2.Source1 = ImagePositions;
						// ImageProcessing2 now writes to ImageDestination, so the resize reads the
						// scaled positions into the taller buffer.
						ImageProcessing2.Destination1 = ImageDestination;
						ImageProcessing2.Resize(-1.0, -1.0, Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants.M_BILINEAR, Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.M_SRC_X_PRECISION | Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.M_SRC_Y_PRECISION);
						// Display
						Display.Image = ImageDestination;
						Display.Update();
					}
					// This text is appended, so the fallback's "Displaying the height buffer."
					// line stays in front of it.
					lblComment.Text = lblComment.Text + "Click the <Next> button or press <Enter> to end.";
					lblComment.Update();
					EnableControls(true);
					break;
				default :
					// Hide 3d window if visible
					if (D3DDisplay != null) {
						D3DDisplay.Hide();
					}
					Close();
					break;
			}
		}

		/// <summary>
		/// Next is disabled during long steps so clicks can't re-enter the switch. Focus returns to
		/// it afterwards so Enter, the form's accept key, advances again.
		/// </summary>
		private void EnableControls(bool bButton)
		{
			cmdNext.Enabled = bButton;
			if (bButton) {
				cmdNext.Focus();
			}
		}
	}
}
