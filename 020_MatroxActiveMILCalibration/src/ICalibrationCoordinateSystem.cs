/*
 * Declares the COM binding for a coordinate-system object whose members all act between a
 * reference and a target coordinate system. Transformations is the default member.
 * ApplyTransformation changes the relation between two systems by index and operation, and Copy
 * copies one system into another. The getters return the resulting relation as a matrix, an
 * axis-angle, a quaternion, a translation or Euler angles in six axis orders. Each getter writes
 * its numbers through ref doubles, so callers pass assigned variables and read them after the
 * call.
 */
namespace Matrox.ActiveMIL.Calibration
{
    using System;
    using System.Reflection;
    using System.Runtime.InteropServices;

    /// <summary>
    /// DefaultMember together with DispId(0) on Transformations means late-bound callers that
    /// invoke the object without a member name reach the Transformations collection.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual), DefaultMember("Transformations"), Guid("0941C3D9-B13E-41A0-80B9-140E51C3F8EF")]
    public interface ICalibrationCoordinateSystem
    {
        [DispId(0)]
        ICalibrationTransformations Transformations { [TypeLibFunc(TypeLibFuncFlags.FBindable)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1)]
        void ApplyTransformation([In] int Index, [In] CalCoordinateSystemConstants ReferenceCoordinateSystem, [In] CalCoordinateSystemConstants TargetCoordinateSystem, [In] CalCoordinateSystemOperationConstants Operation);
        [DispId(2)] [return: MarshalAs(UnmanagedType.Interface)]
        ICalibrationResultMatrix GetHomogeneousMatrix([In] CalCoordinateSystemConstants ReferenceCoordinateSystem, [In] CalCoordinateSystemConstants TargetCoordinateSystem);
        [DispId(3)] [return: MarshalAs(UnmanagedType.Interface)]
        ICalibrationResultMatrix GetRotationMatrix([In] CalCoordinateSystemConstants ReferenceCoordinateSystem, [In] CalCoordinateSystemConstants TargetCoordinateSystem);
        [DispId(4)]
        void GetRotationAxisAngle([In] CalCoordinateSystemConstants ReferenceCoordinateSystem, [In] CalCoordinateSystemConstants TargetCoordinateSystem, [In, Out] ref double Angle, [In, Out] ref double X, [In, Out] ref double Y, [In, Out] ref double Z);
        [DispId(5)]
        void GetRotationQuaternion([In] CalCoordinateSystemConstants ReferenceCoordinateSystem, [In] CalCoordinateSystemConstants TargetCoordinateSystem, [In, Out] ref double ScalarValue, [In, Out] ref double X, [In, Out] ref double Y, [In, Out] ref double Z);
        /// <summary>
        /// In each GetRotation method the angle parameters follow the letter order of the name. For
        /// example, GetRotationYXZ takes Y, then X, then Z, so swapping arguments silently mixes up
        /// the axes.
        /// </summary>
        [DispId(6)]
        void GetRotationYXZ([In] CalCoordinateSystemConstants ReferenceCoordinateSystem, [In] CalCoordinateSystemConstants TargetCoordinateSystem, [In, Out] ref double Y, [In, Out] ref double X, [In, Out] ref double Z);
        [DispId(7)]
        void GetTranslation([In] CalCoordinateSystemConstants ReferenceCoordinateSystem, [In] CalCoordinateSystemConstants TargetCoordinateSystem, [In, Out] ref double X, [In, Out] ref double Y, [In, Out] ref double Z);
        /// <summary>
        /// Copy takes the same reference and target pair as the getters but returns nothing.
        /// </summary>
        [DispId(8)]
        void Copy([In] CalCoordinateSystemConstants ReferenceCoordinateSystem, [In] CalCoordinateSystemConstants TargetCoordinateSystem);
        [DispId(9)]
        void GetRotationYZX([In] CalCoordinateSystemConstants ReferenceCoordinateSystem, [In] CalCoordinateSystemConstants TargetCoordinateSystem, [In, Out] ref double Y, [In, Out] ref double Z, [In, Out] ref double X);
        [DispId(10)]
        void GetRotationXYZ([In] CalCoordinateSystemConstants ReferenceCoordinateSystem, [In] CalCoordinateSystemConstants TargetCoordinateSystem, [In, Out] ref double X, [In, Out] ref double Y, [In, Out] ref double Z);
        [DispId(11)]
        void GetRotationXZY([In] CalCoordinateSystemConstants ReferenceCoordinateSystem, [In] CalCoordinateSystemConstants TargetCoordinateSystem, [In, Out] ref double X, [In, Out] ref double Z, [In, Out] ref double Y);
        [DispId(12)]
        void GetRotationZXY([In] CalCoordinateSystemConstants ReferenceCoordinateSystem, [In] CalCoordinateSystemConstants TargetCoordinateSystem, [In, Out] ref double Z, [In, Out] ref double X, [In, Out] ref double Y);
        [DispId(13)]
        void GetRotationZYX([In] CalCoordinateSystemConstants ReferenceCoordinateSystem, [In] CalCoordinateSystemConstants TargetCoordinateSystem, [In, Out] ref double Z, [In, Out] ref double Y, [In, Out] ref double X);
    }
}
