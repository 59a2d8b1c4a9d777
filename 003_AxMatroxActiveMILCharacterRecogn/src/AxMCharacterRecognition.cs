/*
 * Wraps a COM character-recognition ActiveX control, identified by its CLSID, as a Windows Forms
 * component. Every public property and method first checks that the interface pointer ocx is set,
 * then forwards the call to it unchanged. If ocx is not set, it throws
 * AxHost.InvalidActiveXStateException naming the member and the kind of access. The AxHost hooks
 * at the end tie this together: AttachInterfaces stores the created object in ocx, CreateSink
 * advises an event multicaster on the ICharacterRecognitionEvents connection point, and DetachSink
 * disconnects that advise. The internal Raise methods fire the ValidateString and ResultsModified
 * events, and a few overloads fill in fixed arguments before forwarding.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using Microsoft.Win32;
using Matrox.ActiveMIL.CharacterRecognition;
namespace AxMatrox.ActiveMIL.CharacterRecognition
{
	/// <summary>
	/// Support Class
	/// </summary>
	[DefaultEvent("ValidateString")]
	[AxHost.ClsidAttribute("{a0eeec96-a7d2-11d1-9f0c-00608cc9f9fb}")]
    [System.ComponentModel.DesignTimeVisible(true)]

	public  class AxMCharacterRecognition : AxMatrox.ActiveMIL.ActiveXContainer
	{
		/// <summary>
		/// Stays null until AttachInterfaces casts the created ActiveX object successfully. Every
		/// member tests it first, so any access before that point throws
		/// InvalidActiveXStateException rather than NullReferenceException.
		/// </summary>
		private Matrox.ActiveMIL.CharacterRecognition.ICharacterRecognitionControl ocx;
		/// <summary>
		/// Built in CreateSink with a reference back to this control and registered as the COM
		/// event sink. It is held in a field alongside the cookie for as long as the connection is
		/// live.
		/// </summary>
		private AxMCharacterRecognitionEventMulticaster eventMulticaster;

		/// <summary>
		/// Handle for the advise made in CreateSink; DetachSink calls Disconnect on it. It stays
		/// null if CreateSink threw before assigning it.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie;

		/// <summary>
		/// Hands the base the CLSID string, which is the same GUID as the ClsidAttribute on the
		/// class. No call reaches the COM object here, so ocx is still null when construction ends.
		/// </summary>
		public AxMCharacterRecognition() : base("a0eeec96-a7d2-11d1-9f0c-00608cc9f9fb")
		{
			// Registers AboutBox as the handler AxHost uses for its About box. AboutBox checks ocx
			// itself, so the dialog only works once the COM interface is attached.
			SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(AboutBox));
		}

		#region OCX Properties

		/// <summary>
		/// AutomaticAllocation Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(2)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  bool AutomaticAllocation
		{
			// Each read goes to the COM object; the wrapper keeps no copy, so the value reflects
			// the control's state at the moment of the call.
			get
			{
				// This guard appears at the top of every property and method in the class; a null
				// ocx means AttachInterfaces has not stored the interface.
				if (  ocx == null  )
				{
					// The exception carries both the member name and PropertyGet, so a failed read
					// can be told apart from a failed write on the same property.
					throw new AxHost.InvalidActiveXStateException("AutomaticAllocation", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.AutomaticAllocation;
			}

			// No check is made on the value here; any validation of the new setting is done, if at
			// all, by the COM object.
			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("AutomaticAllocation", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// The cast to bool is an identity conversion; the value reaches the COM property
				// exactly as given.
				ocx.AutomaticAllocation = (bool)value;
			}
		}


		/// <summary>
		/// PropertyValidation Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(3)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  bool PropertyValidation
		{
			// Same pattern as AutomaticAllocation, forwarded under DispId 3.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("PropertyValidation", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.PropertyValidation;
			}

			set
			{
				if (  ocx == null  )
				{
					// Setter failures report PropertySet rather than PropertyGet, which is the
					// only difference from the getter's guard.
					throw new AxHost.InvalidActiveXStateException("PropertyValidation", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.PropertyValidation = (bool)value;
			}
		}


		/// <summary>
		/// IsAllocated Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(4)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  bool IsAllocated
		{
			// Read-only: there is no setter, so the value is whatever the COM object reports each
			// time it is read.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("IsAllocated", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.IsAllocated;
			}

		}


		/// <summary>
		/// OwnerSystem Property Exposed
		/// </summary>
        [Browsable(false)]
 		[DispId(5)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  object OwnerSystem
		{
			// Typed as object, so the compiler accepts any value, and what the COM object will
			// accept is decided on its side. Browsable(false) keeps it out of the property grid.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("OwnerSystem", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.OwnerSystem;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("OwnerSystem", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// The reference is passed straight through; (object) is a no-op cast.
				ocx.OwnerSystem = (object)value;
			}
		}


		/// <summary>
		/// Image Property Exposed
		/// </summary>
        [Browsable(false)]
		[DispId(6)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  object Image
		{
			// Like OwnerSystem, this is typed object and hidden from the designer. ImageName
			// further down is a separate string property with its own DispId.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("Image", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Image;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("Image", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// Whatever object the caller assigns is forwarded as is; the wrapper does not
				// inspect its type.
				ocx.Image = (object)value;
			}
		}


		/// <summary>
		/// StringType Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(7)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  Matrox.ActiveMIL.CharacterRecognition.OCRStringTypeConstants StringType
		{
			// The enum is read directly from the COM interface, so its type matches the interop
			// definition.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("StringType", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.StringType;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("StringType", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// Enum values are not range-checked; an undefined number cast to
				// OCRStringTypeConstants still reaches the COM object.
				ocx.StringType = (Matrox.ActiveMIL.CharacterRecognition.OCRStringTypeConstants)value;
			}
		}


		/// <summary>
		/// MaximumStringLength Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(8)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  int MaximumStringLength
		{
			// Forwarded as a plain int.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("MaximumStringLength", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MaximumStringLength;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("MaximumStringLength", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// Zero or negative lengths are not rejected by the wrapper; they reach the COM
				// property unchanged.
				ocx.MaximumStringLength = (int)value;
			}
		}


		/// <summary>
		/// ForegroundPixelValue Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(9)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  Matrox.ActiveMIL.CharacterRecognition.OCRForegroundPixelValueConstants ForegroundPixelValue
		{
			// Another enum-typed setting, read without translation from the COM interface.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("ForegroundPixelValue", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ForegroundPixelValue;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("ForegroundPixelValue", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// As with StringType, any integer cast to this enum type passes through.
				ocx.ForegroundPixelValue = (Matrox.ActiveMIL.CharacterRecognition.OCRForegroundPixelValueConstants)value;
			}
		}


		/// <summary>
		/// AcceptanceThreshold Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(10)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  double AcceptanceThreshold
		{
			// A double read from the COM object with no rounding or clamping.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("AcceptanceThreshold", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.AcceptanceThreshold;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("AcceptanceThreshold", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// NaN, infinities and out-of-range values are forwarded without a check here.
				ocx.AcceptanceThreshold = (double)value;
			}
		}


		/// <summary>
		/// Constraints Property Exposed
		/// </summary>
        [Browsable(false)]
		[DispId(11)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  Matrox.ActiveMIL.CharacterRecognition.IOCRConstraints Constraints
		{
			// Read-only and returns an interface reference. The wrapper caches nothing, so each
			// read asks the COM object again.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("Constraints", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Constraints;
			}
		}


		/// <summary>
		/// Speed Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(12)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  Matrox.ActiveMIL.CharacterRecognition.OCRHighLowConstants Speed
		{
			// Enum-typed and bindable, forwarded like the other enum settings.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("Speed", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Speed;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("Speed", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Speed = (Matrox.ActiveMIL.CharacterRecognition.OCRHighLowConstants)value;
			}
		}


		/// <summary>
		/// ContrastEnhancement Property Exposed
		/// </summary>
        [Browsable(false)]
		[DispId(13)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  bool ContrastEnhancement
		{
			// Unlike the other bool settings, this one is Browsable(false) instead of Bindable, so
			// it does not appear in the property grid.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("ContrastEnhancement", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ContrastEnhancement;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("ContrastEnhancement", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// The flag goes to the COM property unchanged.
				ocx.ContrastEnhancement = (bool)value;
			}
		}


		/// <summary>
		/// StringLocation Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(14)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  bool StringLocation
		{
			// A bool setting exposed for data binding through BindableSupport.Yes.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("StringLocation", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.StringLocation;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("StringLocation", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.StringLocation = (bool)value;
			}
		}


		/// <summary>
		/// TargetCharacter Property Exposed
		/// </summary>
        [Browsable(false)]
		[DispId(15)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  Matrox.ActiveMIL.CharacterRecognition.IOCRTargetCharacter TargetCharacter
		{
			// Read-only; returns the COM object's own interface reference for this setting.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("TargetCharacter", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TargetCharacter;
			}
		}


		/// <summary>
		/// Font Property Exposed
		/// </summary>
        [Browsable(false)]
		[DispId(16)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  Matrox.ActiveMIL.CharacterRecognition.IOCRFont CtlFont
		{
			// Exposed as CtlFont but reads the COM member Font. The exception below also uses the
			// name CtlFont, so error messages show the wrapper's name rather than the COM one.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("CtlFont", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// The only property in this class whose wrapper name differs from the interface
				// member it reads.
				return ocx.Font;
			}
		}


		/// <summary>
		/// Results Property Exposed
		/// </summary>
        [Browsable(false)]
		[DispId(17)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  Matrox.ActiveMIL.CharacterRecognition.IOCRResults Results
		{
			// Read-only, hidden from the designer, and fetched from the COM object on every
			// access.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("Results", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Results;
			}
		}


		/// <summary>
		/// ValidateStringEvent Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(18)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  bool ValidateStringEvent
		{
			// A bool property with DispId 18. It is distinct from the ValidateString event
			// declared below, and the wrapper does not connect the two.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("ValidateStringEvent", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ValidateStringEvent;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("ValidateStringEvent", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// Assigning this flag only changes the COM property; subscribing to or leaving the
				// .NET event is unaffected by it.
				ocx.ValidateStringEvent = (bool)value;
			}
		}


		/// <summary>
		/// SearchRegion Property Exposed
		/// </summary>
        [Browsable(false)]
		[DispId(19)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  Matrox.ActiveMIL.RegionOfInterest SearchRegion
		{
			// Only the getter exists; the wrapper offers no way to assign a different
			// RegionOfInterest.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("SearchRegion", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.SearchRegion;
			}

		}


		/// <summary>
		/// ScriptText Property Exposed
		/// </summary>
        [Browsable(false)]
		[DispId(30)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  string ScriptText
		{
			// A string setting forwarded under DispId 30.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("ScriptText", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ScriptText;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("ScriptText", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// A null string is passed on as null; the wrapper does not substitute an empty
				// value.
				ocx.ScriptText = (string)value;
			}
		}


		/// <summary>
		/// Script Property Exposed
		/// </summary>
        [Browsable(false)]
		[DispId(31)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  object Script
		{
			// Read-only and typed object, returned exactly as the COM object supplies it.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("Script", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Script;
			}
		}


		/// <summary>
		/// OwnerSystemName Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(33)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  string OwnerSystemName
		{
			// The string-typed companion to OwnerSystem, with its own DispId and its own binding
			// support.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("OwnerSystemName", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.OwnerSystemName;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("OwnerSystemName", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// The string is forwarded without trimming or validation.
				ocx.OwnerSystemName = (string)value;
			}
		}


		/// <summary>
		/// ImageName Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(34)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  string ImageName
		{
			// The string-typed companion to Image.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("ImageName", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ImageName;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("ImageName", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// The assigned name goes straight to the COM property.
				ocx.ImageName = (string)value;
			}
		}


		/// <summary>
		/// EnableBlankCharacters Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(36)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  bool EnableBlankCharacters
		{
			// A bool switch with DispId 36, forwarded like the other flags.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("EnableBlankCharacters", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.EnableBlankCharacters;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("EnableBlankCharacters", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.EnableBlankCharacters = (bool)value;
			}
		}


		/// <summary>
		/// NumberOfStrings Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(37)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  int NumberOfStrings
		{
			// An int count read directly from the COM object.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("NumberOfStrings", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.NumberOfStrings;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("NumberOfStrings", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// Counts of zero or below are not filtered here.
				ocx.NumberOfStrings = (int)value;
			}
		}


		/// <summary>
		/// StringsSeparatorCharacter Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(38)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  string StringsSeparatorCharacter
		{
			// Typed string rather than char, so the wrapper accepts strings of any length,
			// including null.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("StringsSeparatorCharacter", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.StringsSeparatorCharacter;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("StringsSeparatorCharacter", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// Whatever string is given reaches the COM property unchanged.
				ocx.StringsSeparatorCharacter = (string)value;
			}
		}


		/// <summary>
		/// AngleInterpolationMode Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(39)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  Matrox.ActiveMIL.CharacterRecognition.OCRInterpolationModeConstants AngleInterpolationMode
		{
			// An enum setting with DispId 39.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("AngleInterpolationMode", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.AngleInterpolationMode;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("AngleInterpolationMode", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// No mapping is applied between the wrapper enum and the COM value; they share the
				// interop type.
				ocx.AngleInterpolationMode = (Matrox.ActiveMIL.CharacterRecognition.OCRInterpolationModeConstants)value;
			}
		}


		/// <summary>
		/// EnableBrokenCharacters Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(40)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  bool EnableBrokenCharacters
		{
			// A bool switch with DispId 40.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("EnableBrokenCharacters", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.EnableBrokenCharacters;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("EnableBrokenCharacters", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.EnableBrokenCharacters = (bool)value;
			}
		}


		/// <summary>
		/// EnableTouchingCharacters Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(41)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  bool EnableTouchingCharacters
		{
			// A bool switch with DispId 41.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("EnableTouchingCharacters", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.EnableTouchingCharacters;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("EnableTouchingCharacters", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.EnableTouchingCharacters = (bool)value;
			}
		}


		/// <summary>
		/// MorphologicFilteringIterations Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(42)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  int MorphologicFilteringIterations
		{
			// An int read from COM with DispId 42.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("MorphologicFilteringIterations", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MorphologicFilteringIterations;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("MorphologicFilteringIterations", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// The iteration count is forwarded unchecked; negative values reach the COM
				// object.
				ocx.MorphologicFilteringIterations = (int)value;
			}
		}


		/// <summary>
		/// ThickeningIterations Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(43)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  int ThickeningIterations
		{
			// An int read from COM with DispId 43.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("ThickeningIterations", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ThickeningIterations;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("ThickeningIterations", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// Like MorphologicFilteringIterations, this passes the caller's count through
				// without a bound.
				ocx.ThickeningIterations = (int)value;
			}
		}


		/// <summary>
		/// OCRType Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(44)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  Matrox.ActiveMIL.CharacterRecognition.OCRTypeConstants OCRType
		{
			// Reads the current type setting. ConvertOCRType further down is a separate method
			// taking the same enum.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("OCRType", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.OCRType;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("OCRType", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// Assigning here sets the COM property directly; it does not go through
				// ConvertOCRType.
				ocx.OCRType = (Matrox.ActiveMIL.CharacterRecognition.OCRTypeConstants)value;
			}
		}


		/// <summary>
		/// Threshold Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(45)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  double Threshold
		{
			// A double read from COM with DispId 45.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("Threshold", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Threshold;
			}

			set
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("Threshold", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// Forwarded without range checks, the same as AcceptanceThreshold.
				ocx.Threshold = (double)value;
			}
		}


		/// <summary>
		/// SearchAngle Property Exposed
		/// </summary>
        [Browsable(false)]
		[DispId(46)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  Matrox.ActiveMIL.CharacterRecognition.IOCRSearchAngle SearchAngle
		{
			// Read-only interface reference, hidden from the designer.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("SearchAngle", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.SearchAngle;
			}
		}


		/// <summary>
		/// IsPreprocessed Property Exposed
		/// </summary>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
 		[DispId(47)]
		[DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		public virtual  bool IsPreprocessed
		{
			// Read-only bool whose value comes from the COM object on each access.
			get
			{
				if (  ocx == null  )
				{
					throw new AxHost.InvalidActiveXStateException("IsPreprocessed", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.IsPreprocessed;
			}

		}


		#endregion


		#region OCX Events

		/// <summary>
		/// ValidateString Event Exposed
		/// </summary>
		public event ICharacterRecognitionEvents_ValidateStringEventHandler ValidateString;


		/// <summary>
		/// ResultsModified Event Exposed
		/// </summary>
		public event System.EventHandler ResultsModified;


		#endregion // Events
		#region OCX Methods

		/// <summary>
		/// Preprocess Method Exposed
		/// </summary>
		public virtual  void Preprocess()
		{
			// Method guards report MethodInvoke instead of a property kind, which tells callers a
			// method rather than an accessor ran too early.
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("Preprocess", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// A parameterless call; no result comes back.
			ocx.Preprocess();

		}


		/// <summary>
		/// ConvertOCRType Method Exposed
		/// </summary>
		public virtual  void ConvertOCRType( Matrox.ActiveMIL.CharacterRecognition.OCRTypeConstants newType)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("ConvertOCRType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The enum argument is passed on as given, without a range check.
			ocx.ConvertOCRType(newType);

		}


		/// <summary>
		/// StreamSize Method Exposed
		/// </summary>
		public virtual  int StreamSize( System.Double version)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("StreamSize", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The int from the COM call is returned unmodified. Its double parameter shares the
			// name version with the three-argument SaveStream.
			int retVal =  ocx.StreamSize((System.Double)version);
			return retVal;
		}


		/// <summary>
		/// LoadStream Method Exposed
		/// </summary>
		public virtual  void LoadStream(
			 ref object arrayOfBytesOrFileName,
			 Matrox.ActiveMIL.CharacterRecognition.OCRStreamTypeConstants streamType)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("LoadStream", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The first argument is passed by ref, so the COM call can replace the caller's
			// variable with a different object.
			ocx.LoadStream( ref arrayOfBytesOrFileName,
			 streamType);

		}


		/// <summary>
		/// SaveStream Method Exposed
		/// </summary>
		public virtual  void SaveStream(
			 ref object arrayOfBytesOrFileName,
			 Matrox.ActiveMIL.CharacterRecognition.OCRStreamTypeConstants streamType)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("SaveStream", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Fills the third, version argument with the fixed value 268435456. This overload
			// therefore behaves like the three-argument one called with that number.
			ocx.SaveStream( ref arrayOfBytesOrFileName,
			 streamType,
			268435456);

		}


		/// <summary>
		/// SaveStream Method Exposed
		/// </summary>
		public virtual  void SaveStream(
			 ref object arrayOfBytesOrFileName,
			 Matrox.ActiveMIL.CharacterRecognition.OCRStreamTypeConstants streamType,
			 System.Double version)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("SaveStream", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The caller's version is forwarded as given; the first argument is again by ref, so
			// the caller's variable may be replaced.
			ocx.SaveStream( ref arrayOfBytesOrFileName,
			 streamType,
			 (System.Double)version);

		}


		/// <summary>
		/// AboutBox Method Exposed
		/// </summary>
		public virtual  void AboutBox()
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The same method AxHost reaches through the delegate registered in the constructor.
			ocx.AboutBox();

		}


		/// <summary>
		/// Allocate Method Exposed
		/// </summary>
		public virtual  void Allocate()
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("Allocate", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// A parameterless call with no result. Any failure on the COM side surfaces as an
			// exception from this call.
			ocx.Allocate();

		}


		/// <summary>
		/// Free Method Exposed
		/// </summary>
		public virtual  void Free()
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("Free", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// A parameterless call forwarded like Allocate.
			ocx.Free();

		}


		/// <summary>
		/// Inquire Method Exposed
		/// </summary>
		public virtual  object Inquire(
			 Matrox.ActiveMIL.CharacterRecognition.OCRInquireAndControlConstants paramToInquire)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("Inquire", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Returns object, so the caller must cast the result to whatever type the requested
			// parameter yields.
			object retVal =  ocx.Inquire(
			 paramToInquire);
			return retVal;
		}


		/// <summary>
		/// Control Method Exposed
		/// </summary>
		public virtual  void Control(
			 Matrox.ActiveMIL.CharacterRecognition.OCRInquireAndControlConstants controlType,
			 object controlValue)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("Control", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Both arguments are forwarded untouched; controlValue is object, so its type is only
			// checked on the COM side.
			ocx.Control( controlType,
			 controlValue);

		}


		/// <summary>
		/// Modified Method Exposed
		/// </summary>
		public virtual  void Modified()
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("Modified", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Supplies the same fixed value 268435456 that the two-argument SaveStream uses, here
			// as the modification type.
			ocx.Modified(
			268435456);

		}


		/// <summary>
		/// Modified Method Exposed
		/// </summary>
		public virtual  void Modified( System.Int32 modificationType)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("Modified", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Forwards the caller's int without a check.
			ocx.Modified((System.Int32)modificationType);

		}


		/// <summary>
		/// ReadString Method Exposed
		/// </summary>
		public virtual  void ReadString()
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("ReadString", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Passes 0 as the character count. The overload below forwards the caller's count
			// instead.
			ocx.ReadString(
			0);

		}


		/// <summary>
		/// ReadString Method Exposed
		/// </summary>
		public virtual  void ReadString( System.Int32 numberOfCharacters)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("ReadString", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Any count, including negatives, is passed on as given.
			ocx.ReadString((System.Int32)numberOfCharacters);

		}


		/// <summary>
		/// VerifyString Method Exposed
		/// </summary>
		public virtual  void VerifyString( System.String expectedString)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("VerifyString", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The expected string is forwarded as is; null is not replaced.
			ocx.VerifyString((System.String)expectedString);

		}


		/// <summary>
		/// CalibrateFont Method Exposed
		/// </summary>
		public virtual  void CalibrateFont(
			 System.String sampleString,
			 System.Double minimumSizeX,
			 System.Double maximumSizeX,
			 System.Double stepX,
			 System.Double minimumSizeY,
			 System.Double maximumSizeY,
			 System.Double stepY)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("CalibrateFont", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Forwards all seven arguments in declared order: the sample string, the X minimum,
			// maximum and step, then the same three for Y. For example, 1.0, 2.0 and 0.5 for X
			// reach the COM object as exactly those numbers, because the wrapper computes no sizes
			// itself.
			ocx.CalibrateFont( sampleString,
			 minimumSizeX,
			 maximumSizeX,
			 stepX,
			 minimumSizeY,
			 maximumSizeY,
			 stepY);

		}


		/// <summary>
		/// Load Method Exposed
		/// </summary>
		public virtual  void Load( System.String fileName)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("Load", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The file name is passed without path checks; whether the file exists is discovered
			// only by the COM object.
			ocx.Load((System.String)fileName);

		}


		/// <summary>
		/// Save Method Exposed
		/// </summary>
		public virtual  void Save( System.String fileName)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("Save", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Same forwarding as Load, in the opposite direction.
			ocx.Save((System.String)fileName);

		}


		/// <summary>
		/// ShowPropertyPages Method Exposed
		/// </summary>
		public virtual  void ShowPropertyPages()
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("ShowPropertyPages", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
            // Builds the argument list for the four-parameter ShowPropertyPages, in its declared
            // order: pages, caption, parent window handle, reserved.
            object[] objArgs = new object[4];
            // An int cast to an enum succeeds for any value, so this fixed number is passed
            // whether or not it names a defined member.
            objArgs[0] = (Matrox.ActiveMIL.CharacterRecognition.OCRPropertyPagesConstants)16777215;
            objArgs[1] = "";
            // Zero as hWndParent; the overload below lets the caller pass a real handle.
            objArgs[2] = 0;
            // True is passed as the reserved argument, whereas the overload below forwards
            // whatever the caller supplies.
            objArgs[3] = true;

            Type t;
            System.Reflection.MethodInfo mi;
			// The method is looked up by name on the interface type and invoked on ocx through
			// reflection, not called directly. Any exception from the COM side therefore arrives
			// wrapped in TargetInvocationException.
			t  = typeof(Matrox.ActiveMIL.CharacterRecognition.ICharacterRecognitionControl);
			mi = t.GetMethod("ShowPropertyPages");
			mi.Invoke(ocx,objArgs);
		}


		/// <summary>
		/// ShowPropertyPages Method Exposed
		/// </summary>
		public virtual  void ShowPropertyPages(
			 Matrox.ActiveMIL.CharacterRecognition.OCRPropertyPagesConstants pages,
			 System.String caption,
			 System.Int32 hWndParent,
			 System.Boolean reserved)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("ShowPropertyPages", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The direct-call counterpart: all four caller values are forwarded, and exceptions
			// are not wrapped.
			ocx.ShowPropertyPages( pages,
			 (System.String)caption,
			 (System.Int32)hWndParent,
			 (System.Boolean)reserved);

		}


		/// <summary>
		/// CanChangePropertyNow Method Exposed
		/// </summary>
		public virtual  bool CanChangePropertyNow( System.String propertyName)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("CanChangePropertyNow", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The property name is not checked against this class's members; the answer comes
			// entirely from the COM object.
			bool retVal =  ocx.CanChangePropertyNow((System.String)propertyName);
			return retVal;
		}


		/// <summary>
		/// Name_Deprecated Method Exposed
		/// </summary>
		public virtual  void Name_Deprecated( System.String retval)
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("Name_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Despite the parameter name retval, the string is an input that is forwarded to COM.
			ocx.Name_Deprecated((System.String)retval);

		}


		/// <summary>
		/// Name_Deprecated Method Exposed
		/// </summary>
		public virtual  string Name_Deprecated()
		{
			if (  ocx == null  )
			{
				throw new AxHost.InvalidActiveXStateException("Name_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The getter-style overload; it returns the COM string unmodified.
			System.String retVal =  ocx.Name_Deprecated();
			return retVal;
		}


		#endregion // Methods

		/// <summary>
		/// We are overriding this method in order to hook up the event delegates.
		/// </summary>
		protected override void CreateSink()
		{
			// ocx is handed to ConnectionPointCookie, so it must already be attached. If it is
			// null or has no ICharacterRecognitionEvents connection point, the constructor throws,
			// the catch leaves cookie unset, and no COM events reach the .NET events.
			try
			{
				#region Call to Advise goes here
				// The multicaster receives this control, which gives it access to the internal
				// Raise methods below.
				eventMulticaster = new AxMCharacterRecognitionEventMulticaster(this);
				// Advises the multicaster as the sink for ICharacterRecognitionEvents. The cookie
				// it returns is what DetachSink later uses to undo the advise.
				cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(Matrox.ActiveMIL.CharacterRecognition.ICharacterRecognitionEvents));
				#endregion // Call to Advise
			}
			catch(Exception e) 
			{
			}
		}


        /// <summary>
        /// Reverses CreateSink by disconnecting the cookie. Any exception is caught and dropped,
        /// including the one that occurs when cookie is null because CreateSink did not finish.
        /// </summary>
        protected override void DetachSink() { 
			try 
			{ 
				#region Unadvise code goes here
				// Must run on the same cookie created in CreateSink; a second call has only the
				// one cookie to act on.
				cookie.Disconnect();
				#endregion //Unadvise
			}
			catch(Exception e) 
			{
			}
		}


		/// <summary>
		/// Stores the interface that every other member depends on.
		/// </summary>
		protected override void AttachInterfaces()
		{
			try
			{
				#region Attach interface code goes here
				// The explicit cast throws InvalidCastException if the object does not implement
				// ICharacterRecognitionControl. The catch then leaves ocx null, so every member
				// keeps throwing InvalidActiveXStateException.
				ocx = (Matrox.ActiveMIL.CharacterRecognition.ICharacterRecognitionControl)GetOcx();
				#endregion // QI for Interface
			}
			catch(Exception e) 
			{ 
			}
		}

		#region Event invokers

		/// <summary>
		/// ValidateString Event Invoker 
		/// </summary>
		internal  void RaiseOnValidateString(
			 System.Object sender,
			AxMatrox.ActiveMIL.CharacterRecognition.ICharacterRecognitionEvents_ValidateStringEvent e)
		{
			// Raises only when a handler is subscribed. The sender passed in is forwarded rather
			// than replaced by this, and both casts are identity conversions.
			if (ValidateString != null) ValidateString((object)sender,( ICharacterRecognitionEvents_ValidateStringEvent)e);
		}


		/// <summary>
		/// ResultsModified Event Invoker 
		/// </summary>
		internal  void RaiseOnResultsModified(
			 System.Object sender,
			System.EventArgs e)
		{
			// Same pattern for ResultsModified; with no subscribers the call does nothing.
			if (ResultsModified != null) ResultsModified((object)sender, (System.EventArgs)e);
		}

		#endregion // Invokers
	}
}
