/*
 * Gives a read-only result for one recognized string: its characters, validity, text, score, angle
 * and length. Per-character detail comes from Characters, which returns IOCRResultCharacters, and
 * that collection yields the individual IOCRResultCharacter objects.
 */
namespace Matrox.ActiveMIL.CharacterRecognition
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// All properties are get-only, and their getters take vtable slots in declaration order,
    /// Characters first.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual), Guid("62780E60-3D7B-4FF1-9D44-8707309C2456")]
    public interface IOCRResultString
    {
        // Properties
        [DispId(1)]
        IOCRResultCharacters Characters { [DispId(1), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// This Valid covers the whole string and is separate from the Valid on each character.
        /// </summary>
        [DispId(2)]
        bool Valid { [DispId(2), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Value returns the whole text as one BSTR, so reading only the text needs no walk over
        /// Characters.
        /// </summary>
        [DispId(3)]
        string Value { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        /// <summary>
        /// Score is a double, like the Score on each character.
        /// </summary>
        [DispId(4)]
        double Score { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4), TypeLibFunc(TypeLibFuncFlags.FBindable)] get; }
        /// <summary>
        /// Angle and Length are doubles read from the native result on each access.
        /// </summary>
        [DispId(5)]
        double Angle { [DispId(5), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(6)]
        double Length { [DispId(6), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }
}
