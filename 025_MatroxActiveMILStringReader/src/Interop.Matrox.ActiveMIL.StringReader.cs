/*
 * Declares the COM interop interfaces through which managed code drives a native string reader
 * object. Each bodyless InternalCall member is forwarded by the runtime to that object: through
 * vtable slots for the dual interfaces, and through IDispatch by DispId for the event interface.
 * The control interface covers setup, settings, persistence, reading and stopping. Further
 * interfaces cover fonts and their characters, fontless characters, results, and an expert
 * analyzer with its details, errors and warnings. Collections hand out items by index and expose a
 * COM enumerator so foreach works, while loosely typed values cross as VARIANTs and strings as
 * BSTRs.
 */
namespace Matrox.ActiveMIL.StringReader
{
    using System.Runtime.InteropServices;
    using System.Reflection;


#pragma warning disable 1591
    /// <summary>
    /// TypeLibType 4176 combines the Dispatchable, Dual and Hidden flags. With no InterfaceType
    /// attribute, the runtime treats this ComImport interface as dual and calls its members through
    /// vtable slots in declaration order. Inserting, removing or reordering members therefore
    /// shifts every later slot and routes calls to a different native method. The Guid is the
    /// interface ID requested through QueryInterface when a COM object is cast to this type.
    /// </summary>
    [ComImport, Guid("A34D7C40-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4176)]
    public interface IStringReaderControl : IStringReader
    {
        /// <summary>
        /// This overload and the next share DispId 2, so together they form the put and get halves
        /// of one COM property written as two methods. TypeLibFunc 1088 marks both Hidden and
        /// NonBrowsable, and the argument here crosses as a BSTR.
        /// </summary>
        [DispId(2)]
        [TypeLibFunc(1088)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
        
        /// <summary>
        /// Getter half of the DispId 2 pair; the marshaler converts the returned BSTR into a
        /// managed string and releases the native copy.
        /// </summary>
        [DispId(2)]
        [TypeLibFunc(1088)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Name_Deprecated();
        
        /// <summary>
        /// PreserveSig is not set here or on any other member of the dual interfaces, so a failing
        /// HRESULT from the native object is raised as a managed exception instead of being
        /// returned.
        /// </summary>
        [DispId(11)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Allocate();

        [DispId(12)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Free();

        /// <summary>
        /// The result is a VARIANT unpacked into whatever managed type it holds, so callers cast it
        /// after the call according to the parameter they asked for. The same enumeration selects
        /// the setting written by Control.
        /// </summary>
        [DispId(13)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([In] StrInquireAndControlConstants ParamToInquire);

        /// <summary>
        /// ControlValue is packed into a VARIANT from its runtime type, so a boxed int and a boxed
        /// double arrive as different VARIANT types.
        /// </summary>
        [DispId(14)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Control([In] StrInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);

        /// <summary>
        /// The default 268435456 is a C# optional value, so it is compiled into each call site;
        /// changing it here only affects callers once they are rebuilt.
        /// </summary>
        [DispId(15)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Modified([In] int ModificationType = 268435456);

        /// <summary>
        /// All four defaults are compiled into callers the same way. Reserved travels as a
        /// VARIANT_BOOL, and hWndParent as a 32-bit int.
        /// </summary>
        [DispId(18)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ShowPropertyPages([In] StrPropertyPagesConstants Pages = StrPropertyPagesConstants.strAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);

        /// <summary>
        /// TypeLibFunc 64 hides this member from type browsers. The property name crosses as a
        /// BSTR, and the VARIANT_BOOL result is converted to a managed bool.
        /// </summary>
        [DispId(19)]
        [TypeLibFunc(64)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);

        /// <summary>
        /// TypeLibFunc 4 is the Bindable flag. Version is a double, the same type SaveStream takes,
        /// so both calls can be given one value.
        /// </summary>
        [DispId(30)]
        [TypeLibFunc(4)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int StreamSize([In] double Version);

        /// <summary>
        /// The path crosses as a BSTR; Save below uses the same convention.
        /// </summary>
        [DispId(32)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);

        [DispId(33)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);

        /// <summary>
        /// The first argument is a VARIANT passed by reference in both directions, so the native
        /// side may replace its contents and the caller's variable holds the new value after the
        /// call. StreamType is passed as a plain enum value alongside it.
        /// </summary>
        [DispId(34)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] StrStreamTypeConstants StreamType);

        /// <summary>
        /// Uses the same in/out VARIANT as LoadStream, plus a Version double. Because the argument
        /// is ref, a caller reads back any value the native side wrote from the same variable it
        /// passed in.
        /// </summary>
        [DispId(35)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] StrStreamTypeConstants StreamType, [In] double Version);

        /// <summary>
        /// Preprocess, Read, UndoPreprocessing and the two Stop calls take no arguments, so
        /// whatever input they act on must already be held by the native object.
        /// </summary>
        [DispId(36)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Preprocess();

        [DispId(37)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Read();

        [DispId(38)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void UndoPreprocessing();

        [DispId(45)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void StopRead();

        [DispId(46)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void StopAnalyze();

        /// <summary>
        /// DispId -552 is the standard DISPID_ABOUTBOX that ActiveX control containers use for the
        /// about dialog.
        /// </summary>
        [DispId(-552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AboutBox();
    }
    #region Interface IStringReaderEvents
    /// <summary>
    /// InterfaceType 2 makes this a dispatch-only interface: its members are invoked through
    /// IDispatch::Invoke by DispId. Member order does not matter here, but DispIds must match those
    /// the native event source raises. TypeLibType 4096 is the Dispatchable flag alone.
    /// </summary>
    [ComImport, Guid("A34D7C41-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4096), InterfaceType(2)]
    public interface IStringReaderEvents
    {
        /// <summary>
        /// PreserveSig stops the marshaler from turning an HRESULT into an exception; with a void
        /// return no status is reported to the caller.
        /// </summary>
        [DispId(100)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void ResultsModified();
    }
    #endregion
    #region Delegates representing event in Interface IStringReaderEvents
    /// <summary>IStringReaderEvents_ResultsModifiedEventHandler (delegate).</summary>
    [ComVisible(false)]
    public delegate void IStringReaderEvents_ResultsModifiedEventHandler();
    #endregion
    #region Interface IStringReaderFontCharacter
    /// <summary>
    /// TypeLibType 4160 combines Dispatchable and Dual, so this interface and the others below that
    /// carry the same value are called by vtable slot in declaration order.
    /// </summary>
    [ComImport, Guid("A34D7C28-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderFontCharacter
    {

        /// <summary>
        /// The target is marshaled as IDispatch, so any object passed must expose that interface;
        /// Operation crosses as a plain enum value.
        /// </summary>
        [DispId(9)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] StrDrawCharacterOperationConstants Operation);
    }
    #endregion
    #region Interface IStringReaderFontCharacters
    /// <summary>
    /// DefaultMember names Item for reflection-based and late-bound callers; C# code still calls
    /// Item by name. Inheriting IEnumerable lets foreach use the GetEnumerator below.
    /// </summary>
    [ComImport, Guid("A34D7C26-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160), DefaultMember("Item")]
    public interface IStringReaderFontCharacters : System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM. The custom marshaler wraps the returned
        /// IEnumVARIANT as a .NET IEnumerator, so each element arrives as an object. TypeLibFunc 64
        /// hides the member from browsers.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(64)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// DispId 0 is DISPID_VALUE, the member dispatch clients reach when they index the
        /// collection itself. The returned interface pointer is wrapped and typed as
        /// StringReaderFontCharacter.
        /// </summary>
        [DispId(0)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderFontCharacter Item([In] int Index);
        [DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddFromImage([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In] StrForegroundConstants Foreground, [In, MarshalAs(UnmanagedType.BStr)] string CharacterToAdd);
        /// <summary>
        /// The characters to take from the named font are passed together in one BSTR, so several
        /// can be added in a single call.
        /// </summary>
        [DispId(3)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddFromSystemFont([In, MarshalAs(UnmanagedType.BStr)] string FontName, [In] int Size, [In, MarshalAs(UnmanagedType.BStr)] string CharactersToAdd);
        [DispId(4)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] StrDrawCharactersOperationConstants Operation);
        [DispId(5)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Normalize([In] StrNormalizeReferenceConstants Reference, [In] int ReferenceSize, [In, MarshalAs(UnmanagedType.BStr)] string CharactersToNormalize);
        /// <summary>
        /// Remove, Sort, Normalize and Thicken each choose their target characters through a BSTR
        /// of characters rather than through indexes.
        /// </summary>
        [DispId(6)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Remove([In, MarshalAs(UnmanagedType.BStr)] string CharactersToRemove);
        /// <summary>
        /// Ascending travels as a VARIANT_BOOL.
        /// </summary>
        [DispId(7)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Sort([In] bool Ascending, [In, MarshalAs(UnmanagedType.BStr)] string CharactersToSort);
        [DispId(9)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Thicken([In] int NumberOfIterations, [In, MarshalAs(UnmanagedType.BStr)] string CharactersToThicken);
    }
    #endregion
    #region Interface IStringReaderFont
    [ComImport, Guid("A34D7C24-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderFont
    {
        [DispId(6)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] StrDrawFontOperationConstants Operation);
        /// <summary>
        /// Follows the same Inquire and Control pattern as the control interface, but keyed by the
        /// font enumeration. Results come back as VARIANTs that the caller casts.
        /// </summary>
        [DispId(7)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([In] StrFontInquireAndControlConstants ParamToInquire);
        [DispId(8)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Control([In] StrFontInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
    }
    #endregion
    #region Interface IStringReaderFonts
    [ComImport, Guid("A34D7C22-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160), DefaultMember("Item")]
    public interface IStringReaderFonts : System.Collections.IEnumerable
    {
        /// <summary>
        /// Same DISPID_NEWENUM enumerator wrapping as the character collection.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(64)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        System.Collections.IEnumerator GetEnumerator();
        [DispId(0)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderFont Item([In] int Index);
        /// <summary>
        /// The collection is addressed in two ways: by Index through Item and Remove, and by
        /// UserLabel through ItemAtLabel and RemoveItemAtLabel. Both are plain ints, so nothing
        /// stops a label being passed where an index is expected.
        /// </summary>
        [DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int Add([In] StrFontTypeConstants FontType);
        [DispId(3)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Remove([In] int Index);
        [DispId(4)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] StrDrawFontsOperationConstants Operation);
        [DispId(5)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderFont ItemAtLabel([In] int UserLabel);
        [DispId(6)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RemoveItemAtLabel([In] int UserLabel);
    }
    #endregion
    #region Interface IStringReaderFontlessCharacters
    [ComImport, Guid("AFCEA31D-9EA2-4024-9515-94EDEE568AF1"), TypeLibType(4160), DefaultMember("Item")]
    public interface IStringReaderFontlessCharacters : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [TypeLibFunc(64)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        System.Collections.IEnumerator GetEnumerator();
        [DispId(0)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderFontlessCharacter Item([In] int Index);
        /// <summary>
        /// DisableAll and EnableAll act on the whole collection in one call and take no arguments.
        /// </summary>
        [DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void DisableAll();
        [DispId(3)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void EnableAll();
    }
    #endregion
    #region Interface IStringReaderResultCharacters
    [ComImport, Guid("A34D7C44-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160), DefaultMember("Item")]
    public interface IStringReaderResultCharacters : System.Collections.IEnumerable
    {
        /// <summary>
        /// Same enumerator wrapping; this collection and the result strings collection expose only
        /// enumeration and Item.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(64)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        System.Collections.IEnumerator GetEnumerator();
        [DispId(0)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderResultCharacter Item([In] int Index);
    }
    #endregion
    #region Interface IStringReaderResultString
    [ComImport, Guid("A34D7C4C-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderResultString
    {
        [DispId(14)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] StrDrawResultOperationConstants Operation);
    }
    #endregion
    #region Interface IStringReaderResultStrings
    [ComImport, Guid("A34D7C46-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160), DefaultMember("Item")]
    public interface IStringReaderResultStrings : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [TypeLibFunc(64)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        System.Collections.IEnumerator GetEnumerator();
        [DispId(0)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderResultString Item([In] int Index);
    }
    #endregion
    #region Interface IStringReaderResults
    [ComImport, Guid("A34D7C2A-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderResults
    {
        [DispId(9)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] StrDrawResultsOperationConstants Operation);
        /// <summary>
        /// UserArray is an in/out VARIANT, so the caller passes a variable and reads it back after
        /// the call. A SAFEARRAY stored there by the native side arrives as a managed array.
        /// </summary>
        [DispId(10)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Get([In] StrResultTypeConstants ResultType, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArray);
        /// <summary>
        /// ResultIndexArray and ResultTypeArray go in by value as VARIANTs, so managed arrays
        /// passed there are marshaled as SAFEARRAYs. Output lands in the by-reference UserArray.
        /// </summary>
        [DispId(11)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetMultiple([In, MarshalAs(UnmanagedType.Struct)] object ResultIndexArray, [In, MarshalAs(UnmanagedType.Struct)] object ResultTypeArray, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArray);
    }
    #endregion
    #region Interface IStringReaderStringExpert
    [ComImport, Guid("A34D7C50-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderStringExpert
    {
        /// <summary>
        /// Both arrays go in by value as VARIANTs, and nothing is returned through the arguments.
        /// </summary>
        [DispId(3)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Analyze([In, MarshalAs(UnmanagedType.Struct)] object ImageArray, [In, MarshalAs(UnmanagedType.Struct)] object UserStringArray);
    }
    #endregion
    #region Interface IStringReaderStringExpertResultDetails
    /// <summary>
    /// Here Item has DispId 2 rather than 0, and no DefaultMember is declared. Indexing the object
    /// through DISPID_VALUE is therefore not mapped to Item; callers invoke Item by name.
    /// </summary>
    [ComImport, Guid("A34D7C60-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderStringExpertResultDetails : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [TypeLibFunc(64)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        System.Collections.IEnumerator GetEnumerator();
        [DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderStringExpertResultDetail Item([In] int Index);
    }
    #endregion
    #region Interface IStringReaderStringExpertResultErrors
    /// <summary>
    /// Same layout as the details collection: enumerator at DispId -4, and Item at DispId 2 with no
    /// DefaultMember.
    /// </summary>
    [ComImport, Guid("A34D7C54-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderStringExpertResultErrors : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [TypeLibFunc(64)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        System.Collections.IEnumerator GetEnumerator();
        [DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderStringExpertResultError Item([In] int Index);
    }
    #endregion
    #region Interface IStringReaderStringExpertResultWarnings
    /// <summary>
    /// Matches the errors collection: enumerator at DispId -4, and Item at DispId 2 with no
    /// DefaultMember.
    /// </summary>
    [ComImport, Guid("A34D7C56-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderStringExpertResultWarnings : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [TypeLibFunc(64)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        System.Collections.IEnumerator GetEnumerator();
        [DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderStringExpertResultWarning Item([In] int Index);
    }
    #endregion
#pragma warning restore 1591
}
