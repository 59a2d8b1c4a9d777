using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Drawing;
using System.Windows.Forms;
using Matrox.ActiveMIL.StringReader;
using System.Runtime.CompilerServices;

namespace AxMatrox.ActiveMIL.StringReader
{
    [DesignTimeVisible (true)]
    [AxHost.Clsid("{9411783a-e2a4-46e3-82d2-c84ac83472ae}")]

    public class AxMStringReader : System.Windows.Forms.AxHost
    {
    
        /// <summary>
        /// Stays null until AttachInterfaces succeeds. Every property and method checks it before
        /// forwarding to the control.
        /// </summary>
        private	Matrox.ActiveMIL.StringReader.IStringReaderControl ocx = null;
        private global::AxMatrox.ActiveMIL.StringReader.AxMStringReaderEventMulticaster eventMulticaster = null;
        /// <summary>
        /// Set only when CreateSink succeeds. It is null if the connection failed.
        /// </summary>
        private	AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Passes the same CLSID as the AxHost.Clsid attribute on the class. The two must stay
        /// identical, or the designer and the runtime would create different controls.
        /// </summary>
        public AxMStringReader() : base("9411783a-e2a4-46e3-82d2-c84ac83472ae")
        {
			// Routes the AxHost about-box verb to AboutBox below, which calls the control's own
			// dialog.
			SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
        }

		/// <summary>
		/// The unique identifier for this control instance. 
		/// </summary>
        [DispId(1)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual int MilID
 		{
			get
			{
				// Every member follows the same rule. Before the control is created, or if the
				// interface cast failed, it throws InvalidActiveXStateException naming the member
				// and whether it was a get, a set or a method call.
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("MilID", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MilID;
			}
 		}

		/// <summary>
		/// Specifies whether to allocate the resources needed by the control instance
		/// automatically.
		/// </summary>
        [DispId(3)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual bool AutomaticAllocation
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("AutomaticAllocation", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.AutomaticAllocation;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("AutomaticAllocation", ActiveXInvokeKind.PropertySet);
				}

				ocx.AutomaticAllocation = value;
			}
 		}

		/// <summary>
		/// Specifies whether to perform the state checking of properties before allowing a
		/// set operation.
		/// </summary>
        [DispId(4)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual bool PropertyValidation
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("PropertyValidation", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.PropertyValidation;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("PropertyValidation", ActiveXInvokeKind.PropertySet);
				}

				ocx.PropertyValidation = value;
			}
 		}

		/// <summary>
		/// Indicates whether the resources needed by the control instance have been
		/// allocated.
		/// </summary>
        [DispId(5)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual bool IsAllocated
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("IsAllocated", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.IsAllocated;
			}
 		}

		/// <summary>
		/// Reference to the system owning the image associated with this control
		/// instance.
		/// </summary>
        [DispId(6)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual object OwnerSystem
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("OwnerSystem", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.OwnerSystem;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("OwnerSystem", ActiveXInvokeKind.PropertySet);
				}

				ocx.OwnerSystem = value;
			}
 		}

		/// <summary>
		/// Name of the system owning the image associated with this control
		/// instance.
		/// </summary>
        [DispId(7)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual string OwnerSystemName
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("OwnerSystemName", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.OwnerSystemName;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("OwnerSystemName", ActiveXInvokeKind.PropertySet);
				}

				ocx.OwnerSystemName = value;
			}
 		}

		/// <summary>
		/// The image associated with this instance.
		/// </summary>
        [DispId(8)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual object Image
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("Image", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Image;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("Image", ActiveXInvokeKind.PropertySet);
				}

				ocx.Image = value;
			}
 		}

		/// <summary>
		/// The name of the image associated with the instance.
		/// </summary>
        [DispId(9)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual string ImageName
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("ImageName", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ImageName;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("ImageName", ActiveXInvokeKind.PropertySet);
				}

				ocx.ImageName = value;
			}
 		}

		/// <summary>
		/// The class object that contains the results of the latest analysis.  If the
		/// results are invalid, the returned class object is a null object.
		/// </summary>
        [DispId(10)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual Matrox.ActiveMIL.StringReader.StringReaderResults Results
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("Results", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Results;
			}
 		}

		/// <summary>
		/// The script associated with this instance.
		/// </summary>
        [DispId(16)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual string ScriptText
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("ScriptText", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ScriptText;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("ScriptText", ActiveXInvokeKind.PropertySet);
				}

				ocx.ScriptText = value;
			}
 		}

		/// <summary>
		/// Reference to the string reader control object.
		/// </summary>
        [DispId(17)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual object Script
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("Script", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Script;
			}
 		}

		/// <summary>
		/// Specifies the character encoding of the string reader model.
		/// </summary>
        [DispId(20)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual Matrox.ActiveMIL.StringReader.StrCharacterEncodingTypeConstants CharacterEncodingType
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("CharacterEncodingType", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CharacterEncodingType;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("CharacterEncodingType", ActiveXInvokeKind.PropertySet);
				}

				ocx.CharacterEncodingType = value;
			}
 		}

		/// <summary>
		/// The fonts associated with this instance.
		/// </summary>
        [DispId(21)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual Matrox.ActiveMIL.StringReader.StringReaderFonts Fonts
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("Fonts", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Fonts;
			}
 		}

		/// <summary>
		/// The string reader models associated with this instance.
		/// </summary>
        [DispId(22)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual Matrox.ActiveMIL.StringReader.StringReaderStringModels StringModels
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("StringModels", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.StringModels;
			}
 		}

		/// <summary>
		/// The type of string reader model.
		/// </summary>
        [DispId(23)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual Matrox.ActiveMIL.StringReader.StrStringReaderTypeConstants StringReaderType
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("StringReaderType", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.StringReaderType;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("StringReaderType", ActiveXInvokeKind.PropertySet);
				}

				ocx.StringReaderType = value;
			}
 		}

		/// <summary>
		/// Specifies whether the image was preprocessed.
		/// </summary>
        [DispId(24)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual bool IsPreprocessed
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("IsPreprocessed", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.IsPreprocessed;
			}
 		}

		/// <summary>
		/// The horizontal size used for the last read.
		/// </summary>
        [DispId(25)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual int LastDrawSizeX
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("LastDrawSizeX", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.LastDrawSizeX;
			}
 		}

		/// <summary>
		/// The vertical size used for the last read.
		/// </summary>
        [DispId(26)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual int LastDrawSizeY
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("LastDrawSizeY", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.LastDrawSizeY;
			}
 		}

		/// <summary>
		/// Specifies the minimum contrast required if the foreground is brighter than the
		/// background.
		/// </summary>
        [DispId(27)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual int MinimumContrast
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("MinimumContrast", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MinimumContrast;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("MinimumContrast", ActiveXInvokeKind.PropertySet);
				}

				ocx.MinimumContrast = value;
			}
 		}

		/// <summary>
		/// Specifies the modification count.
		/// </summary>
        [DispId(28)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual int ModificationCount
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("ModificationCount", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ModificationCount;
			}
 		}

		/// <summary>
		/// The reading mode to use when reading strings.
		/// </summary>
        [DispId(29)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual Matrox.ActiveMIL.StringReader.StrSpeedConstants Speed
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("Speed", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Speed;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("Speed", ActiveXInvokeKind.PropertySet);
				}

				ocx.Speed = value;
			}
 		}

		/// <summary>
		/// The maximum time allowed to read the strings.
		/// </summary>
        [DispId(31)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual double Timeout
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("Timeout", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Timeout;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("Timeout", ActiveXInvokeKind.PropertySet);
				}

				ocx.Timeout = value;
			}
 		}

		/// <summary>
		/// Specifies the separator character to use.
		/// </summary>
        [DispId(39)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual int SeparatorCharacter
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("SeparatorCharacter", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.SeparatorCharacter;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("SeparatorCharacter", ActiveXInvokeKind.PropertySet);
				}

				ocx.SeparatorCharacter = value;
			}
 		}

		/// <summary>
		/// Specifies the space character to use.
		/// </summary>
        [DispId(40)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual int SpaceCharacter
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("SpaceCharacter", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.SpaceCharacter;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("SpaceCharacter", ActiveXInvokeKind.PropertySet);
				}

				ocx.SpaceCharacter = value;
			}
 		}

		/// <summary>
		/// The string expert associated with this instance.
		/// </summary>
        [DispId(41)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual Matrox.ActiveMIL.StringReader.StringReaderStringExpert StringExpert
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("StringExpert", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.StringExpert;
			}
 		}

		/// <summary>
		/// The mode to use to decide if a pixel is background or foreground.
		/// </summary>
        [DispId(42)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual Matrox.ActiveMIL.StringReader.StrThresholdModeConstants ThresholdMode
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("ThresholdMode", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ThresholdMode;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("ThresholdMode", ActiveXInvokeKind.PropertySet);
				}

				ocx.ThresholdMode = value;
			}
 		}

		/// <summary>
		/// Specifies threshold value to use.
		/// </summary>
        [DispId(43)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual int Threshold
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("Threshold", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Threshold;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("Threshold", ActiveXInvokeKind.PropertySet);
				}

				ocx.Threshold = value;
			}
 		}

		/// <summary>
		/// Specifies the number of thickening iterations performed to thicken the
		/// characters.
		/// </summary>
        [DispId(44)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(BindableSupport.Yes)]
		public virtual int ThickeningIterations
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("ThickeningIterations", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ThickeningIterations;
			}

			set
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("ThickeningIterations", ActiveXInvokeKind.PropertySet);
				}

				ocx.ThickeningIterations = value;
			}
 		}

		/// <summary>
		/// The class object that gives access to the fontless recognition
		/// parameters.
		/// </summary>
        [DispId(47)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual Matrox.ActiveMIL.StringReader.StringReaderFontless Fontless
 		{
			get
			{
				if ( ocx == null )
				{
					throw new InvalidActiveXStateException("Fontless", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Fontless;
			}
 		}

		/// <summary>
		/// Raised through RaiseOnResultsModified from the event multicaster. The sender passed in
		/// is forwarded unchanged.
		/// </summary>
		public event System.EventHandler ResultsModified;

		/// <summary>
		/// String reader control object.
		/// </summary>
		public virtual void AboutBox()
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("AboutBox", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.AboutBox();
		}

		/// <summary>
		/// Gets the size of the state storage buffer required by this instance.
		/// </summary>
		public virtual int StreamSize(double version)
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("StreamSize", ActiveXInvokeKind.MethodInvoke);
			}
			// Returns whatever size the control reports for the given version. This wrapper does
			// no checking of its own.
			int ret = ocx.StreamSize(version);
			return ret;
		}

		/// <summary>
		/// Loads the state of the instance from a MIL state file.
		/// </summary>
		public virtual void Load(string fileName)
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("Load", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Load(fileName);
		}

		/// <summary>
		/// Saves the state of the instance to a MIL state file.
		/// </summary>
		public virtual void Save(string fileName)
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("Save", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Save(fileName);
		}

		/// <summary>
		/// Loads the state of the instance from a MIL state buffer or file.
		/// </summary>
		public virtual void LoadStream(ref object arrayOfBytesOrFileName, [MarshalAs(UnmanagedType.I4)] Matrox.ActiveMIL.StringReader.StrStreamTypeConstants streamType)
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("LoadStream", ActiveXInvokeKind.MethodInvoke);
			}
			// arrayOfBytesOrFileName is passed by reference, so the control may replace the object
			// the caller gave. streamType tells the control whether that object is a byte buffer
			// or a file name.
			ocx.LoadStream(ref arrayOfBytesOrFileName, streamType);
		}

		/// <summary>
		/// Saves the state of the instance to a MIL state buffer or file.
		/// </summary>
		public virtual void SaveStream(ref object arrayOfBytesOrFileName, Matrox.ActiveMIL.StringReader.StrStreamTypeConstants streamType, double version)
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("SaveStream", ActiveXInvokeKind.MethodInvoke);
			}
			// The control may write the saved state back into arrayOfBytesOrFileName. The caller
			// reads the result from that same variable.
			ocx.SaveStream(ref arrayOfBytesOrFileName, streamType, version);
		}

		/// <summary>
		/// Preprocesses the image of this instance.
		/// </summary>
		public virtual void Preprocess()
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("Preprocess", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Preprocess();
		}

		/// <summary>
		/// Reads the strings in the associated image.
		/// </summary>
		public virtual void Read()
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("Read", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Read();
		}

		/// <summary>
		/// Undoes the previously done image preprocessing.
		/// </summary>
		public virtual void UndoPreprocessing()
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("UndoPreprocessing", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.UndoPreprocessing();
		}

		/// <summary>
		/// Stops the reading of strings.
		/// </summary>
		public virtual void StopRead()
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("StopRead", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.StopRead();
		}

		/// <summary>
		/// Stops the analysis of models.
		/// </summary>
		public virtual void StopAnalyze()
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("StopAnalyze", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.StopAnalyze();
		}

		/// <summary>
		/// Modifies the name of this instance[Deprecated].
		/// </summary>
		public virtual void Name_Deprecated(string retVal)
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("Name_Deprecated", ActiveXInvokeKind.MethodInvoke);
			}
			// This overload sets the deprecated name. The parameterless overload below reads it.
			ocx.Name_Deprecated(retVal);
		}

		/// <summary>
		/// Retrieves the name of this instance[Deprecated].
		/// </summary>
		public virtual string Name_Deprecated()
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("Name_Deprecated", ActiveXInvokeKind.MethodInvoke);
			}
			string ret = ocx.Name_Deprecated();
			return ret;
		}

		/// <summary>
		/// Allocates internal resources.
		/// </summary>
		public virtual void Allocate()
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("Allocate", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Allocate();
		}

		/// <summary>
		/// Frees internal resources.
		/// </summary>
		public virtual void Free()
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("Free", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Free();
		}

		/// <summary>
		/// Retrieves information about the associated image.
		/// </summary>
		public virtual object Inquire(Matrox.ActiveMIL.StringReader.StrInquireAndControlConstants paramToInquire)
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("Inquire", ActiveXInvokeKind.MethodInvoke);
			}
			object ret = ocx.Inquire(paramToInquire);
			return ret;
		}

		/// <summary>
		/// Controls internal values of this instance.
		/// </summary>
		public virtual void Control(Matrox.ActiveMIL.StringReader.StrInquireAndControlConstants controlType, object controlValue)
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("Control", ActiveXInvokeKind.MethodInvoke);
			}
			// controlValue is passed untouched as an object. Its valid type and range depend on
			// controlType and are decided by the control.
			ocx.Control(controlType, controlValue);
		}

		/// <summary>
		/// Indicates that something has been modified by the operator.
		/// </summary>
		public virtual void Modified()
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("Modified", ActiveXInvokeKind.MethodInvoke);
			}
			// Passes the fixed modification type 0x10000000 for operator changes. The unchecked
			// cast keeps the literal as an int. Callers who need another type use the overload
			// that takes modificationType.
			ocx.Modified(unchecked((int)0x10000000));
		}

		/// <summary>
		/// Indicates that something has been modified.
		/// </summary>
		public virtual void Modified(int modificationType)
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("Modified", ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Modified(modificationType);
		}

		/// <summary>
		/// Displays string reader control property pages.
		/// </summary>
		public virtual void ShowPropertyPages()
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("ShowPropertyPages", ActiveXInvokeKind.MethodInvoke);
			}
			object[] _parameters;
			Type interfaceType;
			System.Reflection.MethodInfo methodInfo;
			
			// Passes every page flag in the low 24 bits (0x00FFFFFF), an empty caption, a parent
			// window handle of 0 and true for the reserved argument. These are the defaults used
			// when the caller gives no arguments. The call goes through reflection on the
			// interface type rather than a direct call, so a change to the name or parameter list
			// of ShowPropertyPages on IStringReaderControl shows up only at run time: GetMethod
			// returns null, or Invoke throws.
			_parameters = new object[]{(Matrox.ActiveMIL.StringReader.StrPropertyPagesConstants)0x00FFFFFF,"",0,true};
			interfaceType = typeof(Matrox.ActiveMIL.StringReader.IStringReaderControl);
			methodInfo = interfaceType.GetMethod("ShowPropertyPages");
			methodInfo.Invoke(ocx, _parameters);
		}

		/// <summary>
		/// Displays string reader control property pages.
		/// </summary>
		public virtual void ShowPropertyPages(Matrox.ActiveMIL.StringReader.StrPropertyPagesConstants pages, string caption, int hWndParent, bool reserved)
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("ShowPropertyPages", ActiveXInvokeKind.MethodInvoke);
			}
			// Shows only the pages selected in pages. hWndParent is passed as an int, so the
			// handle is limited to 32 bits.
			ocx.ShowPropertyPages(pages, caption, hWndParent, reserved);
		}

		/// <summary>
		/// Checks if the specified property can be changed.
		/// </summary>
		public virtual bool CanChangePropertyNow(string propertyName)
		{
			if ( ocx == null )
			{
				throw new InvalidActiveXStateException("CanChangePropertyNow", ActiveXInvokeKind.MethodInvoke);
			}
			// Lets callers ask the control whether a set would currently be allowed, rather than
			// trying the set and catching the failure.
			bool ret = ocx.CanChangePropertyNow(propertyName);
			return ret;
		}

        /// <summary>
        /// Builds the event sink after AxHost has created the control. CreateSink reads ocx, so it
        /// depends on AttachInterfaces having already set it.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                eventMulticaster = new AxMStringReaderEventMulticaster(this);
                // Connects the multicaster to the control's IStringReaderEvents connection point.
                // The cookie kept here is what DetachSink later disconnects. Any failure is
                // swallowed, so the wrapper still works without events and ResultsModified is
                // simply never raised.
                cookie = new AxHost.ConnectionPointCookie( ocx, eventMulticaster, typeof(Matrox.ActiveMIL.StringReader.IStringReaderEvents));
            }catch
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                // If CreateSink failed, cookie is still null and this throws. The empty catch
                // keeps that from escaping teardown.
                cookie.Disconnect();
            }catch
            {
            }
        }

        protected override void AttachInterfaces()
        {
            try
            {
                // This is the only place ocx is assigned. If the cast or GetOcx fails, the error
                // is swallowed and ocx stays null, so every member below throws
                // InvalidActiveXStateException instead of a null reference error.
                ocx = (Matrox.ActiveMIL.StringReader.IStringReaderControl) GetOcx();            
            }catch
            {
            }
        }

        internal void RaiseOnResultsModified(object sender, EventArgs e)
        {
            // Raises ResultsModified for subscribers. The multicaster is expected to call this
            // when the control reports new results. With no subscribers the notification is
            // dropped.
            if(ResultsModified != null)
                ResultsModified(sender, e);
        }
    }
}
