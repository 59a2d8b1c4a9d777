namespace Matrox.ActiveMIL.CharacterRecognition
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The types the character recognition interop code names and that its first files lacked: the
    /// coclass interface, the event interface of the class and the enums, each with only the members
    /// that this part, its wrapper and the programs use. Values are plain distinct numbers, except
    /// where the code casts a number to a member.
    /// </summary>
    [ComImport, Guid("0C36A6BE-FE57-47EB-9D9D-D71308672B26"), CoClass(typeof(MCharacterRecognitionClass))]
    public interface MCharacterRecognition : ICharacterRecognitionControl, ICharacterRecognitionEvents_Event
    {
    }

    /// <summary>
    /// Event side of MCharacterRecognitionClass; the class declares no .NET events, so it has no
    /// members.
    /// </summary>
    [ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface ICharacterRecognitionEvents_Event
    {
    }

    public enum OCRConstraintTypeConstants
    {
    }

    public enum OCRDrawFontOperationConstants
    {
    }

    public enum OCRDrawResultsOperationConstants
    {
    }

    public enum OCRForegroundPixelValueConstants
    {
    }

    public enum OCRHighLowConstants
    {
    }

    public enum OCRInquireAndControlConstants
    {
    }

    public enum OCRInterpolationModeConstants
    {
    }

    /// <summary>
    /// The wrapper passes (OCRPropertyPagesConstants)16777215 for every page.
    /// </summary>
    public enum OCRPropertyPagesConstants
    {
        ocrAllPropertyPages = 0xffffff
    }

    public enum OCRResultTypeConstants
    {
    }

    public enum OCRStreamTypeConstants
    {
    }

    public enum OCRStringTypeConstants
    {
    }

    public enum OCRTypeConstants
    {
    }
}
