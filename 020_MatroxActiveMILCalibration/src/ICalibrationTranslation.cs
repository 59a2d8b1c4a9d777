/*
 * Declares a COM-imported translation with read-write X, Y and Z offsets as doubles, reached
 * through ICalibrationTransformation.Translation. The COM object implements each getter and
 * setter. Each accessor takes a vtable slot in declaration order and carries the dispatch ID that
 * late-bound callers use, so members must keep their order and IDs.
 */
namespace Matrox.ActiveMIL.Calibration
{
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("c2392951-a036-48ed-a559-6aea7d6b4914"), ComImport, TypeLibType(((short) 0x1040))]
    public interface ICalibrationTranslation
    {
        [DispId(1)]
        double X { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4), DispId(1)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4), DispId(1)] set; }

        [DispId(2)]
        double Y { [TypeLibFunc((short) 4), DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2), TypeLibFunc((short) 4)] set; }

        [DispId(3)]
        double Z { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3), TypeLibFunc((short) 4)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4), DispId(3)] set; }
    }
}
