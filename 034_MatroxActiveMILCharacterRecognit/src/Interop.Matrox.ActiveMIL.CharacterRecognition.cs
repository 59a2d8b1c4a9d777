#pragma warning disable 1591

namespace Matrox.ActiveMIL.CharacterRecognition
{
    /// <summary>
    /// ComImport with this Guid makes a cast of a COM object to this interface query for that
    /// interface identifier, and the call fails if the object does not implement it. FDual means
    /// calls go through the vtable, so members must stay in their present order.
    /// DefaultMember("Item") lets late-bound languages write collection(i), but C# callers must
    /// call Item explicitly because Item is a method and not an indexer property.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("854CCD0A-74AD-46E5-8B21-C9B0D56D9581"), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable), System.Reflection.DefaultMember("Item")]
    public interface IOCRResultStrings : System.Collections.IEnumerable
    {
        /// <summary>
        /// Returns one string result as an interface pointer wrapped in a runtime callable wrapper.
        /// The valid range and base of Index are set by the COM object, not here, so read Count
        /// before indexing.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        IOCRResultString Item([System.Runtime.InteropServices.In] int Index);
        
        /// <summary>
        /// Read-only count that bounds the indexes passed to Item. Reading it on every loop pass
        /// makes a separate COM call each time, so cache it in a local for long loops.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        int Count
        {
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(1)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// DispId -4 is the standard COM identifier for a new enumerator. The custom marshaler
        /// wraps the returned IEnumVARIANT in a .NET IEnumerator, which is what lets foreach walk
        /// the collection. The new keyword redeclares IEnumerable.GetEnumerator so the method gets
        /// its own slot in this interface's vtable, after Count.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden), System.Runtime.InteropServices.DispId(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// The string comes back as a BSTR, which the marshaler copies into a managed string and
        /// frees. It is a single value for the whole collection, not one entry per item.
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        string ValueWithoutSeparatorCharacters
        {
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(2)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
    }

    /// <summary>
    /// Dual COM interface for the outcome of a read. Every property here has only a getter, so
    /// results are read but never written through this interface. Declaration order fixes the
    /// vtable layout, so new members go only at the end.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable), System.Runtime.InteropServices.Guid("9F066AF1-BF48-11D1-8B56-0060972323A2")]
    public interface IOCRResults
    {
        /// <summary>
        /// Returns the character collection as an interface pointer. FNonBrowsable only hides the
        /// property from property browsers and has no effect on calls made from code.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        IOCRResultCharacters Characters
        {
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable), System.Runtime.InteropServices.DispId(1)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Read-only flag taken from the COM object. Check it before relying on Value, Score or the
        /// collections, because this interface does not say what those hold when it is false.
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        bool Valid
        {
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(2)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Marshaled from a BSTR into a managed string on every read. Each access is a fresh COM
        /// call, so store the value in a local when it is used more than once.
        /// </summary>
        [System.Runtime.InteropServices.DispId(3)]
        string Value
        {
            [System.Runtime.InteropServices.DispId(3), System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Double reported by the COM object. Compare it with Threshold only through the values
        /// returned at run time, since no range is fixed in this declaration.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        double Score
        {
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(4)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Integer identifier reported by the COM object for these results, passed across as a
        /// plain 32-bit value.
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        int MilID
        {
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(5)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// UserArray is marshaled as a VARIANT in both directions. The caller passes a variable,
        /// possibly holding an array, the COM side fills or replaces it according to ResultType,
        /// and the new content is copied back into the ref argument. The shape that comes back
        /// depends on the result type and the object, so inspect its runtime type before casting.
        /// </summary>
        [System.Runtime.InteropServices.DispId(6)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Get([System.Runtime.InteropServices.In] OCRResultTypeConstants ResultType, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object UserArray);
        
        /// <summary>
        /// Returns the string collection described above as an interface pointer. Like Characters,
        /// it is hidden from browsers but callable as normal.
        /// </summary>
        [System.Runtime.InteropServices.DispId(7)]
        IOCRResultStrings Strings
        {
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable), System.Runtime.InteropServices.DispId(7)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Read-only double from the COM object. Being on the results interface means it reports a
        /// value and cannot be changed through it.
        /// </summary>
        [System.Runtime.InteropServices.DispId(8)]
        double Threshold
        {
            [System.Runtime.InteropServices.DispId(8), System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Both arguments are marshaled as VARIANTs. ResultTypeArray goes in only, while UserArray
        /// is in and out, as in Get. Use it to fetch several result types in one COM round trip
        /// instead of calling Get repeatedly.
        /// </summary>
        [System.Runtime.InteropServices.DispId(9)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetMultiple([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ResultTypeArray, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object UserArray);
        
        /// <summary>
        /// ImageOrGraphicContext is marshaled as an IDispatch pointer, so the object passed must
        /// expose IDispatch or marshaling fails before the call reaches COM. Operation selects what
        /// is drawn from the OCRDrawResultsOperationConstants values.
        /// </summary>
        [System.Runtime.InteropServices.DispId(10)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Draw([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object ImageOrGraphicContext, [System.Runtime.InteropServices.In] OCRDrawResultsOperationConstants Operation);
    }

    /// <summary>
    /// Read-write search-angle settings on a dual COM interface. Each property has a getter and a
    /// setter, and each accessor takes its own vtable slot with the getter first, so accessors must
    /// not be reordered.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable), System.Runtime.InteropServices.Guid("2F430093-F338-496A-988A-492CA7810966")]
    public interface IOCRSearchAngle
    {
        /// <summary>
        /// Read-write double that crosses as a plain 8-byte value. Whether out-of-range values are
        /// rejected is decided by the COM object, which reports failure as an HRESULT that the
        /// runtime throws as an exception.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        double Value
        {
            [System.Runtime.InteropServices.DispId(1), System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The In attribute marks the new value as input only, so nothing is copied back after
            // the setter returns.
            [System.Runtime.InteropServices.DispId(1), System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// Read-write double shares DispId 2 between its getter and setter. Late-bound callers tell
        /// the two apart by the invoke kind, property get or property put.
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        double NegativeDelta
        {
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(2)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(2)]
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// Read-write double paired with NegativeDelta on the same object. Each side is set
        /// separately, so setting one does not change the other through this interface.
        /// </summary>
        [System.Runtime.InteropServices.DispId(3)]
        double PositiveDelta
        {
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(3)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(3)]
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
    }

    /// <summary>
    /// Read-write settings for the characters to be read, on a dual COM interface. Seven properties
    /// follow, each with a getter and a setter in a fixed vtable order, and six of them are doubles
    /// while InvalidSymbol is a string.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("9F066AF4-BF48-11D1-8B56-0060972323A2"), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IOCRTargetCharacter
    {
        /// <summary>
        /// Read-write double. SizeX and SizeY are separate properties, so changing one sets only
        /// that axis.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        double SizeX
        {
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(1)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(1)]
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(2)]
        double SizeY
        {
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(2)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(2)]
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// Read-write double for spacing, passed by value as 8 bytes in both directions.
        /// </summary>
        [System.Runtime.InteropServices.DispId(3)]
        double Spacing
        {
            [System.Runtime.InteropServices.DispId(3), System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.DispId(3), System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// Read-write double. The setter's value goes to the COM object unchecked by this wrapper,
        /// so any range limits are enforced only by the object through a failing HRESULT.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        double AcceptanceThreshold
        {
            [System.Runtime.InteropServices.DispId(4), System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(4)]
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// String property marshaled as a BSTR. Reading it copies the BSTR into a managed string,
        /// and the runtime frees the unmanaged copy afterward.
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        string InvalidSymbol
        {
            [System.Runtime.InteropServices.DispId(5), System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // When setting, the managed string is converted to a freshly allocated BSTR for the
            // duration of the call. A null string is passed as a null BSTR, and the COM object
            // decides how to treat it.
            [System.Runtime.InteropServices.DispId(5), System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// Read-write double, with PositionVariationY as its separate counterpart for the other
        /// axis.
        /// </summary>
        [System.Runtime.InteropServices.DispId(6)]
        double PositionVariationX
        {
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(6)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(6)]
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(7)]
        double PositionVariationY
        {
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(7)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(7)]
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
    }
}
