/*
 * Declares the COM-imported collection of calibration transformations, which callers can
 * enumerate, index, grow with Add and shrink with Remove. Each call is forwarded to the COM
 * object, and items come back as ICalibrationTransformation wrappers.
 */
namespace Matrox.ActiveMIL.Calibration
{
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("cc1e9655-09da-44ff-9f88-4873e54c2300"), ComImport, TypeLibType(((short) 0x1040)), DefaultMember("Item")]
    public interface ICalibrationTransformations : IEnumerable
    {
        /// <summary>
        /// The custom marshaler wraps the COM enumerator at DispId -4 as an IEnumerator so foreach
        /// works.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [TypeLibFunc((short) 0x40), DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new IEnumerator GetEnumerator();
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        ICalibrationTransformation Item([In] int Index);
        [DispId(1)]
        int Count { [DispId(1), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }

        /// <summary>
        /// Add takes only the kind of transformation to create, as a CalTransformationTypeConstants
        /// value, and returns the int that the COM object gives back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        int Add([In] CalTransformationTypeConstants TransformationType);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([In] int Index);
    }
}
