/*
 * Declares a COM-imported rotation with read-write angle, scalar and X, Y, Z components, each
 * reaching the COM object through its dispatch ID. Each property's getter and setter take
 * consecutive vtable slots in declaration order. Members must therefore not be reordered or have
 * others inserted between them.
 */
namespace Matrox.ActiveMIL.Calibration
{
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("439c5d41-683b-43cb-a664-3a990378e6a4"), ComImport, TypeLibType(((short) 0x1040))]
    public interface ICalibrationRotation
    {
        /// <summary>
        /// The setter's value is marked In, so it is passed to the COM object and not read back.
        /// The object alone decides whether the new angle is stored.
        /// </summary>
        [DispId(1)]
        double Angle { [DispId(1), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1), TypeLibFunc((short) 4)] set; }

        [DispId(2)]
        double ScalarValue { [DispId(2), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [DispId(2), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

        /// <summary>
        /// X, Y and Z follow the same pattern, and only their dispatch IDs tell them apart for
        /// late-bound callers.
        /// </summary>
        [DispId(3)]
        double X { [DispId(3), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4)] set; }

        [DispId(4)]
        double Y { [DispId(4), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4)] set; }

        [DispId(5)]
        double Z { [TypeLibFunc((short) 4), DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [TypeLibFunc((short) 4), DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }
}
