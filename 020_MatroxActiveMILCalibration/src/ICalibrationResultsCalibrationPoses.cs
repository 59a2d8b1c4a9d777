/*
 * Declares the COM-imported collection of calibration poses in a calibration result. A .NET caller
 * can enumerate it or index it to get ICalibrationResultsCalibrationPose objects, and can read
 * four global error figures. The COM object behind the runtime-callable wrapper implements every
 * member, and declaration order sets the vtable slots, so members must not be reordered.
 */
namespace Matrox.ActiveMIL.Calibration
{
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("e1dd602a-76a9-4bf5-bbd0-36d2a5ca7f82"), ComImport, TypeLibType(((short) 0x1040)), DefaultMember("Item")]
    public interface ICalibrationResultsCalibrationPoses : IEnumerable
    {
        /// <summary>
        /// DispId -4 is the COM enumeration member. The custom marshaler turns the returned
        /// IEnumVARIANT into an IEnumerator so foreach works. The new modifier hides the
        /// IEnumerable method so that this slot is the one called.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4), TypeLibFunc((short) 0x40)]
        new IEnumerator GetEnumerator();
        /// <summary>
        /// DispId 0 together with DefaultMember makes Item the default member, so late-bound
        /// callers can index the collection directly.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)]
        ICalibrationResultsCalibrationPose Item([In] int Index);
        [DispId(1)]
        int Count { [DispId(1), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }

        [DispId(2)]
        double GlobalAveragePixelError { [DispId(2), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }

        [DispId(3)]
        double GlobalMaximumPixelError { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3), TypeLibFunc((short) 4)] get; }

        [DispId(4)]
        double GlobalAverageWorldError { [DispId(4), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }

        [DispId(5)]
        double GlobalMaximumWorldError { [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4)] get; }
    }
}
