/*
 * Exposes the recognized characters of one result as a read-only collection. It can be indexed
 * through Item, counted through Count, and walked with foreach through the standard COM
 * enumerator.
 */
namespace Matrox.ActiveMIL.CharacterRecognition
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// DefaultMember("Item") matches DispId 0 on Item, so Item is the default member both for
    /// reflection and for late-bound COM callers.
    /// </summary>
    [ComImport, Guid("9F066AEB-BF48-11D1-8B56-0060972323A2"), DefaultMember("Item"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IOCRResultCharacters : IEnumerable
    {
        /// <summary>
        /// Index goes unchanged to the native collection, so its base and the out-of-range
        /// behaviour are decided there.
        /// </summary>
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IOCRResultCharacter Item([In] int Index);
        [DispId(1)]
        int Count { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// DispId -4 is DISPID_NEWENUM. The custom marshaler adapts the native IEnumVARIANT to
        /// IEnumerator for foreach.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }
}
