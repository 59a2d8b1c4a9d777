/*
 * Declares the COM binding for the calibration grid description, whose properties pair up as
 * origin X and Y, rows with row spacing, columns with column spacing, and corner hint X and Y,
 * plus the calibration method and the grid type. Every property has both a getter and a setter
 * that call straight into the native object.
 */
namespace Matrox.ActiveMIL.Calibration
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The interface is dual, so each property takes a get slot and then a set slot in declaration
    /// order. Reordering the properties would make calls reach the wrong native accessor.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual), Guid("A1592494-137D-11D3-AEC0-006008AB3788")]
    public interface ICalibrationGrid
    {
        /// <summary>
        /// FBindable on the accessors marks these properties as data-bindable in the type library.
        /// Each property keeps its own dispatch id, from 1 to 10.
        /// </summary>
        [DispId(1)]
        double OriginX { [TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
        [DispId(2)]
        double OriginY { [TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
        [DispId(3)]
        int NumberOfRows { [TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
        [DispId(4)]
        double RowSpacing { [TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
        [DispId(5)]
        int NumberOfColumns { [TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
        [DispId(6)]
        double ColumnSpacing { [TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
        /// <summary>
        /// CalibrationMethod and GridType take enum values that cross COM as their underlying
        /// integers.
        /// </summary>
        [DispId(7)]
        CalCalibrationMethodConstants CalibrationMethod { [TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
        [DispId(8)]
        double CornerHintX { [TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
        [DispId(9)]
        double CornerHintY { [TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
        [DispId(10)]
        CalCalibrationGridTypeConstants GridType { [TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
    }
}
