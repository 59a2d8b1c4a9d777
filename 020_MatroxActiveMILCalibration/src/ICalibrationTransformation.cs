/*
 * Declares a COM-imported, read-only view of one calibration transformation: two matrices, a
 * rotation, a translation and its type, all fetched from the COM object. Results of interface type
 * arrive as COM interface pointers and are wrapped in runtime-callable wrappers.
 */
namespace Matrox.ActiveMIL.Calibration
{
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("52d08b29-0617-43e7-a272-e6823b5bc1c8"), ComImport, TypeLibType(((short) 0x1040)), DefaultMember("HomogeneousMatrix")]
    public interface ICalibrationTransformation
    {
        /// <summary>
        /// DispId 0 together with DefaultMember makes the homogeneous matrix the value late-bound
        /// callers get when they use the transformation itself as a value.
        /// </summary>
        [DispId(0)]
        ICalibrationMatrix HomogeneousMatrix { [return: MarshalAs(UnmanagedType.Interface)] [DispId(0), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }

        [DispId(1)]
        ICalibrationMatrix RotationMatrix { [return: MarshalAs(UnmanagedType.Interface)] [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; }

        [DispId(2)]
        ICalibrationRotation Rotation { [return: MarshalAs(UnmanagedType.Interface)] [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)] get; }

        [DispId(3)]
        ICalibrationTranslation Translation { [return: MarshalAs(UnmanagedType.Interface)] [DispId(3), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }

        /// <summary>
        /// Returns a CalTransformationTypeConstants value, the same type that is passed to
        /// ICalibrationTransformations.Add.
        /// </summary>
        [DispId(4)]
        CalTransformationTypeConstants TransformationType { [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4)] get; }
    }
}
