/*
 * Describes one constraint as a type chosen from an enum plus a character list string. Both are
 * read/write, and every access is a COM call.
 */
namespace Matrox.ActiveMIL.CharacterRecognition
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// This dual interface gets its vtable order from the declarations: ConstraintType's getter and
    /// setter come before CharacterList's.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual), Guid("9F066AE8-BF48-11D1-8B56-0060972323A2")]
    public interface IOCRConstraint
    {
        // Properties
        [DispId(1)]
        OCRConstraintTypeConstants ConstraintType { [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// CharacterList crosses as a BSTR each way. The setter copies the managed string into a
        /// temporary BSTR, and the getter builds a new managed string from the one returned.
        /// </summary>
        [DispId(2)]
        string CharacterList { [TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    }
}
