/*
 * Turns recognition event calls into .NET events. The multicaster wraps each call's arguments in
 * an event object or EventArgs and passes it to the parent's raise methods, and handlers may
 * change acceptString, which is then written back to the caller.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using Matrox.ActiveMIL;
using Matrox.ActiveMIL.CharacterRecognition;

namespace AxMatrox.ActiveMIL.CharacterRecognition
{
	public class ICharacterRecognitionEvents_ValidateStringEvent
	{
		public string stringToValidate;
		/// <summary>
		/// This field is public and writable so handlers can change the verdict, which the
		/// multicaster reads back after raising.
		/// </summary>
		public bool acceptString;
	
		public ICharacterRecognitionEvents_ValidateStringEvent(string stringToValidate, bool acceptString)
		{
			this.stringToValidate = stringToValidate;
			this.acceptString = acceptString;
		}
	}
	[ClassInterface(ClassInterfaceType.None)]
	public class AxMCharacterRecognitionEventMulticaster : ICharacterRecognitionEvents
	{
		private AxMCharacterRecognition parent;
			
		public AxMCharacterRecognitionEventMulticaster(AxMCharacterRecognition parent)
		{
			this.parent = parent;
		}
		
		public virtual void ValidateString(string stringToValidate, ref bool acceptString)
		{
			ICharacterRecognitionEvents_ValidateStringEvent _ValidateStringEvent = new ICharacterRecognitionEvents_ValidateStringEvent(stringToValidate, acceptString);
			parent.RaiseOnValidateString(parent, _ValidateStringEvent);
			
			// Copies the handler's decision back through the ref parameter, or any change a
			// handler made would be lost.
			acceptString = _ValidateStringEvent.acceptString;
		}
	
		public virtual void ResultsModified()
		{
			System.EventArgs _ResultsModifiedEvent = new System.EventArgs();
			parent.RaiseOnResultsModified(parent, _ResultsModifiedEvent);
		}
	}

	public delegate void ICharacterRecognitionEvents_ValidateStringEventHandler(object sender, ICharacterRecognitionEvents_ValidateStringEvent e);
}
