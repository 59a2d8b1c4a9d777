/*
 * Gives a read-only view of one recognized character: validity, value, score, position, size and
 * spacing. Each value is fetched from the native result object on every access. There are no
 * setters, so managed code cannot change a result through this interface.
 */
namespace Matrox.ActiveMIL.CharacterRecognition
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// In this dual interface, getter slots follow the declaration order, Valid through Spacing,
    /// which must be kept.
    /// </summary>
    [ComImport, Guid("632AF590-DB9C-11D1-9FBA-0060972323A2"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IOCRResultCharacter
    {
        // Properties
        [DispId(1)]
        bool Valid { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(1)] get; }
        /// <summary>
        /// Value is a BSTR rather than a char, so a recognized character arrives as a managed
        /// string.
        /// </summary>
        [DispId(2)]
        string Value { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        /// <summary>
        /// Score and the geometry below are doubles, so positions and sizes can be fractional,
        /// unlike the integer metrics of a font.
        /// </summary>
        [DispId(3)]
        double Score { [DispId(3), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// PositionX, PositionY, SizeX and SizeY are separate properties, so reading a full box
        /// takes four COM calls.
        /// </summary>
        [DispId(4)]
        double PositionX { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(5)]
        double PositionY { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(6)]
        double SizeX { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(7)]
        double SizeY { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Spacing is a double fetched like the others, and it is the last getter slot of this
        /// interface.
        /// </summary>
        [DispId(8)]
        double Spacing { [DispId(8), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }
}
