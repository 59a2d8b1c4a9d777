/*
 * Wraps a native font object. Its character set is read and changed through string properties, and
 * per-character geometry is reached through the metrics interface returned by Character. Glyph
 * images move in and out through image objects passed as IDispatch. Invert, EraseCharacter and
 * Resize return nothing, so their effect shows only through later reads of the properties.
 */
namespace Matrox.ActiveMIL.CharacterRecognition
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("B48CDCE5-BDE8-11D1-8B54-0060972323A2"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IOCRFont
    {
        /// <summary>
        /// NumberOfCharacters and CharacterList are separate read/write properties, and each is set
        /// by its own call.
        /// </summary>
        [DispId(1)]
        int NumberOfCharacters { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(1)] get; [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
        [DispId(2)]
        string CharacterList { [DispId(2), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(2)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// Character has no setter, so metrics change through the properties of the returned
        /// IOCRCharacterMetrics object. The property is hidden from browsers.
        /// </summary>
        [DispId(3)]
        IOCRCharacterMetrics Character { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// MilID is get-only and returns an int held by the native object.
        /// </summary>
        [DispId(4)]
        int MilID { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Invert();
        /// <summary>
        /// SourceImage is typed object but marshaled as IDispatch, so it must be a COM object that
        /// exposes IDispatch. The characters taking part are named by the CharacterList BSTR.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ImportGrayscale([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In, MarshalAs(UnmanagedType.BStr)] string CharacterList);
        /// <summary>
        /// This mirrors ImportGrayscale with the same IDispatch-plus-BSTR pair, but the image is
        /// the destination.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        void ExportGrayscale([In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In, MarshalAs(UnmanagedType.BStr)] string CharacterList);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        void EraseCharacter([In, MarshalAs(UnmanagedType.BStr)] string CharacterToErase);
        /// <summary>
        /// Resize takes only an interpolation mode; it receives no sizes as arguments.
        /// </summary>
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Resize([In] OCRInterpolationModeConstants InterpolationMode);
        /// <summary>
        /// SortedCharacterList is get-only and is separate from the writable CharacterList.
        /// </summary>
        [DispId(10)]
        string SortedCharacterList { [DispId(10), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        /// <summary>
        /// Draw accepts an image or a graphics object as IDispatch. Its CharacterList is optional,
        /// and omitting it passes the default at the call site.
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] OCRDrawFontOperationConstants Operation, [In, MarshalAs(UnmanagedType.BStr)] string CharacterList = "");
    }
}
