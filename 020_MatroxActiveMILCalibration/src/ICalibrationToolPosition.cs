/*
 * Declares a COM-imported position with read-write X, Y and Z coordinates, each a double forwarded
 * by the runtime-callable wrapper to the COM object. Getter and setter pairs take vtable slots in
 * declaration order, and late-bound callers use dispatch IDs 1 to 3. Changing either the order or
 * the IDs breaks callers.
 */
namespace Matrox.ActiveMIL.Calibration
{
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("a1592496-137d-11d3-aec0-006008ab3788"), ComImport, TypeLibType(((short) 0x1040))]
    public interface ICalibrationToolPosition
    {
        [DispId(1)]
        double X { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; [param: In] [DispId(1), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

        [DispId(2)]
        double Y { [TypeLibFunc((short) 4), DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4)] set; }

        [DispId(3)]
        double Z { [TypeLibFunc((short) 4), DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [DispId(3), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }
}
