/*
 * Bridges recognition events from a COM interface to .NET delegates and lists numeric error codes.
 * The sink implements the event interface, and each callback calls its delegate field only when
 * one is set, so an event with no handler is dropped silently. Error codes start at a 1000 marker
 * value and rise by one each.
 */
using System.Runtime.InteropServices;
using Matrox.ActiveMIL;

namespace Matrox.ActiveMIL.CharacterRecognition
{
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class ICharacterRecognitionEvents_SinkHelper : ICharacterRecognitionEvents
    {
        public ICharacterRecognitionEvents_ValidateStringEventHandler m_ValidateStringDelegate;
        public ICharacterRecognitionEvents_ResultsModifiedEventHandler m_ResultsModifiedDelegate;
        public int m_dwCookie;
        /// <summary>
        /// The handler gets b by reference, so whatever it writes is what the caller sees; with no
        /// handler, b keeps the value passed in.
        /// </summary>
        public void ValidateString(string a, ref bool b)
        {
            if (m_ValidateStringDelegate != null)
            {
                m_ValidateStringDelegate(a, ref b);
            }
        }
        public void ResultsModified()
        {
            if (m_ResultsModifiedDelegate != null)
            {
                m_ResultsModifiedDelegate();
            }
        }
        /// <summary>
        /// Being internal, only code in this assembly can create a sink.
        /// </summary>
        internal ICharacterRecognitionEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_ValidateStringDelegate = null;
            m_ResultsModifiedDelegate = null;
        }
    }
    public enum CharacterRecognitionErrorConstants
    {
        _errBeginningOfCharacterRecognitionErrorCodes = 1000,
        errLoadingFontFile = 1001,
        errConstraintTypeNotUserDefined = 1002,
        errCannotSetMaximumStringLength = 1003,
        errStringTypeNotUserDefined = 1004,
        errStringLengthToReadTooBig = 1005,
        errStringLengthToReadTooSmall = 1006,
        errStringLengthToVerifyTooBig = 1007,
        errStringLengthToVerifyTooSmall = 1008,
        errCharacterListEmpty = 1009,
        errCharacterToEraseEmpty = 1010,
        errImageNumberOfBandsNotOne = 1011,
        errOffset = 1012,
        errConvertOCRType = 1013,
        errLoadingFontStream = 1014
    }
}
