/*
 * Describes the geometry of a font's characters as seven read/write integer properties. Each get
 * and each set is its own COM call into the native object. Nothing is cached on the managed side,
 * so every read fetches the current native value.
 */
namespace Matrox.ActiveMIL.CharacterRecognition
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// In this dual interface each property adds a getter slot and then a setter slot to the
    /// vtable, in declaration order. CellSizeX through Thickness must therefore stay in this order.
    /// Every accessor is flagged bindable in the type library.
    /// </summary>
    [ComImport, Guid("9F066AE5-BF48-11D1-8B56-0060972323A2"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IOCRCharacterMetrics
    {
        // Properties
        [DispId(1)]
        int CellSizeX { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// Each X/Y pair is two independent properties, so changing both axes takes two separate
        /// calls.
        /// </summary>
        [DispId(2)]
        int CellSizeY { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(2)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(2)] [param: In] set; }
        /// <summary>
        /// OffsetX and OffsetY are plain ints with no range enforced on the managed side, so any
        /// checking happens in the native setter.
        /// </summary>
        [DispId(3)]
        int OffsetX { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3), TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(4)]
        int OffsetY { [DispId(4), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
        /// <summary>
        /// SizeX and SizeY here are integers, unlike the double-valued SizeX and SizeY on result
        /// characters.
        /// </summary>
        [DispId(5)]
        int SizeX { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5), TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(5)] [param: In] set; }
        [DispId(6)]
        int SizeY { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)] [param: In] set; }
        /// <summary>
        /// Thickness fills the last vtable slots of this interface, so a member added above it
        /// would shift its slots.
        /// </summary>
        [DispId(7)]
        int Thickness { [DispId(7), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }
}
