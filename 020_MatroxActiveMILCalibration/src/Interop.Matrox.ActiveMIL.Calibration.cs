/*
 * Declares .NET views of the COM interfaces of a calibration object model, so managed code can
 * drive the native component through runtime-generated interop. Inputs are set up through a points
 * collection holding pixel-to-world pairs and the method settings, a relative origin with X, Y, Z
 * and angle, and a writable matrix that can be filled, saved and loaded. Outputs come back through
 * a results object with pixel sizes, error figures, a typed Get and Draw, and per-pose objects
 * that each expose a grid description and a read-only list of points. The members have no managed
 * bodies: each is marked InternalCall, so the runtime forwards every call to the COM object whose
 * interface identity is the Guid.
 */
namespace Matrox.ActiveMIL.Calibration
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Collections;
    using System.Reflection;

    /// <summary>
    /// Writable matrix of float values addressed by integer X and Y. The interface carries no
    /// InterfaceType attribute, so interop treats it as dual and calls go through the vtable in
    /// declaration order; reordering, inserting or removing members here would send calls to the
    /// wrong native slot.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1040), Guid("6B889889-39A8-48E4-ADB0-0E1E1BEEC61C")]
    public interface ICalibrationMatrix
    {
        /// <summary>
        /// Write overload of Data: the third argument is the value stored at (X, Y). It shares
        /// dispatch id 1 with the read overload below, and C# picks between them by argument count.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4), DispId(1)]
        void Data([In] int X, [In] int Y, [In] float retval);
        /// <summary>
        /// Read overload of Data, returning the float held at (X, Y).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4), DispId(1)]
        float Data([In] int X, [In] int Y);
        /// <summary>
        /// SizeX and SizeY are get-only here, so the matrix dimensions can be read through this
        /// interface but not changed.
        /// </summary>
        [DispId(2)]
        int SizeX { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4), DispId(2)] get; }
        [DispId(3)]
        int SizeY { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4), DispId(3)] get; }
        /// <summary>
        /// MilID is read-only and returned as a plain int.
        /// </summary>
        [DispId(4)]
        int MilID { [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4)] get; }
        /// <summary>
        /// UserArray is marshalled as a VARIANT in both directions, so the native side can replace
        /// the caller's object with its own array value when the call returns.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Get([MarshalAs(UnmanagedType.Struct), In, Out] ref object UserArray);
        /// <summary>
        /// Put sends a VARIANT one way only; nothing written by the native side comes back through
        /// this argument.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Put([In, MarshalAs(UnmanagedType.Struct)] object UserArray);
        /// <summary>
        /// Save and Load pass the file name as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        void Save([MarshalAs(UnmanagedType.BStr), In] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        void Load([MarshalAs(UnmanagedType.BStr), In] string FileName);
    }

    /// <summary>
    /// Single calibration pair: a pixel position with its world position, all as doubles with
    /// getters and setters. WorldZ is stored like the other coordinates.
    /// </summary>
    [TypeLibType((short) 0x1040), ComImport, Guid("A1592504-137D-11D3-AEC0-006008AB3788")]
    public interface ICalibrationPoint
    {
        [DispId(1)]
        double PixelX { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] [param: In] set; }
        [DispId(2)]
        double PixelY { [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4)] get; [TypeLibFunc((short) 4), DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(3)]
        double WorldX { [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4)] get; [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4)] [param: In] set; }
        [DispId(4)]
        double WorldY { [DispId(4), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4), DispId(4)] [param: In] set; }
        [DispId(5)]
        double WorldZ { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4), DispId(5)] [param: In] set; }
    }

    /// <summary>
    /// Collection of calibration pairs. DefaultMember names Item, and Item also carries dispatch id
    /// 0 (the COM default value), so late-bound callers can index the collection directly.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1040), DefaultMember("Item"), Guid("A1592502-137D-11D3-AEC0-006008AB3788")]
    public interface ICalibrationPoints : IEnumerable
    {
        /// <summary>
        /// Dispatch id -4 is the COM new-enum slot. The custom marshaler wraps the returned
        /// IEnumVARIANT as a .NET IEnumerator, which lets foreach iterate the collection; the
        /// method is redeclared with new so it has a slot of its own in this interface's vtable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 0x40), DispId(-4)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        /// <summary>
        /// Returns the point at Index as an interface pointer; the code here sets no base or range
        /// for Index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ICalibrationPoint Item([In] int Index);
        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1), TypeLibFunc((short) 4)] get; }
        /// <summary>
        /// Every argument has a default of 0.0, so a C# caller may omit trailing values; for
        /// example Add(10, 20) passes WorldX, WorldY and WorldZ as 0.0. Defaults are applied at the
        /// call site when it is compiled, so changing them here affects only code compiled
        /// afterward.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int Add([In] double PixelX = 0.0, [In] double PixelY = 0.0, [In] double WorldX = 0.0, [In] double WorldY = 0.0, [In] double WorldZ = 0.0);
        /// <summary>
        /// Remove takes one index, and RemoveAll takes no arguments.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([In] int Index);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 0x40)]
        void RemoveAll();
        /// <summary>
        /// The method enum can be both read and written on the collection, so it is held by the
        /// collection as a whole and not by individual points.
        /// </summary>
        [DispId(5)]
        CalCalibrationMethodConstants CalibrationMethod { [TypeLibFunc((short) 4), DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)] [param: In] set; }
        /// <summary>
        /// A C# bool in a COM interface member marshals as VARIANT_BOOL by default.
        /// </summary>
        [DispId(6)]
        bool WorldZEnabled { [TypeLibFunc((short) 4), DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(6), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// Origin with X, Y, Z and Angle, each a writable double. Z is declared last, after Reset,
    /// which fixes its vtable slot, so it must stay in that position.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1040), Guid("A1592500-137D-11D3-AEC0-006008AB3788")]
    public interface ICalibrationRelativeOrigin
    {
        [DispId(1)]
        double X { [TypeLibFunc((short) 4), DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4), DispId(1)] [param: In] set; }
        [DispId(2)]
        double Y { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4), DispId(2)] get; [param: In] [TypeLibFunc((short) 4), DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(3)]
        double Angle { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)] get; [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)] [param: In] set; }
        /// <summary>
        /// Reset takes no arguments and returns nothing; what it restores is decided by the native
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        void Reset();
        [DispId(5)]
        double Z { [DispId(5), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)] [param: In] set; }
    }

    /// <summary>
    /// Read-only counterpart of the calibration matrix: Data has only the read form, and there is
    /// no Put or Load. Its member order and vtable layout differ from ICalibrationMatrix, so an
    /// object obtained as one cannot be called through the other.
    /// </summary>
    [Guid("AB63E413-E494-4004-B576-E137BE473E79"), ComImport, TypeLibType((short) 0x1040)]
    public interface ICalibrationResultMatrix
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4), DispId(1)]
        float Data([In] int X, [In] int Y);
        [DispId(2)]
        int SizeX { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4), DispId(2)] get; }
        [DispId(3)]
        int SizeY { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3), TypeLibFunc((short) 4)] get; }
        [DispId(4)]
        int MilID { [TypeLibFunc((short) 4), DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Get copies the matrix into a caller-supplied VARIANT, in the same way as the writable
        /// matrix.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Get([In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArray);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
    }

    /// <summary>
    /// Result figures of a calibration, all read-only. Pixel size and aspect ratio, plus average
    /// and maximum errors in both pixel and world units, are exposed as separate properties.
    /// </summary>
    [TypeLibType((short) 0x1040), ComImport, Guid("A1592510-137D-11D3-AEC0-006008AB3788")]
    public interface ICalibrationResults
    {
        [DispId(1)]
        double PixelSizeX { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; }
        [DispId(2)]
        double PixelSizeY { [DispId(2), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(3)]
        double PixelAspectRatio { [TypeLibFunc((short) 4), DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(4)]
        double AveragePixelError { [TypeLibFunc((short) 4), DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(5)]
        double MaximumPixelError { [DispId(5), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(6)]
        double AverageWorldError { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)] get; }
        [DispId(7)]
        double MaximumWorldError { [TypeLibFunc((short) 4), DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// ResultType picks which value the native side writes into Value. Value is passed by ref
        /// as a VARIANT, so its type after the call depends on the chosen result.
        /// </summary>
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Get([In] CalResultTypeConstants ResultType, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object Value);
        [DispId(9)]
        ICalibrationResultsCalibrationPoses CalibrationPoses { [TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// The target is marshalled as an IDispatch pointer, so the argument must be an object that
        /// interop can expose through IDispatch. The Operation enum selects what is drawn.
        /// </summary>
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Draw([MarshalAs(UnmanagedType.IDispatch), In] object ImageOrGraphicContext, [In] CalDrawOperationConstants Operation);
    }

    /// <summary>
    /// Results for one pose: its grid, the points found for it, its own error figures, and its own
    /// Draw, which takes a pose-specific operation enum.
    /// </summary>
    [Guid("41E2AA70-5961-476D-8BEE-8BAB71063DFF"), TypeLibType((short) 0x1040), ComImport]
    public interface ICalibrationResultsCalibrationPose
    {
        /// <summary>
        /// Grid and CalibrationPoints each return another interface pointer, which lets a caller
        /// step from a pose down to its detail objects.
        /// </summary>
        [DispId(1)]
        ICalibrationResultsCalibrationPoseGrid Grid { [TypeLibFunc((short) 0x400), DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(2)]
        ICalibrationResultsCalibrationPoseCalibrationPoints CalibrationPoints { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 0x400), DispId(2)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(3)]
        double AveragePixelError { [TypeLibFunc((short) 4), DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(4)]
        double AverageWorldError { [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4)] get; }
        [DispId(5)]
        double MaximumPixelError { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)] get; }
        [DispId(6)]
        double MaximumWorldError { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)] get; }
        /// <summary>
        /// Same drawing contract as the results-level Draw, but restricted to the pose operation
        /// enum.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Draw([MarshalAs(UnmanagedType.IDispatch), In] object ImageOrGraphicContext, [In] CalPoseDrawOperationConstants Operation);
    }

    /// <summary>
    /// Read-only copy of the five coordinates held by ICalibrationPoint, using the same dispatch
    /// ids 1 to 5 but with no setters.
    /// </summary>
    [ComImport, Guid("BF1A5A38-63EC-4360-BA33-B4D8B380E210"), TypeLibType((short) 0x1040)]
    public interface ICalibrationResultsCalibrationPoseCalibrationPoint
    {
        [DispId(1)]
        double PixelX { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; }
        [DispId(2)]
        double PixelY { [DispId(2), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(3)]
        double WorldX { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)] get; }
        [DispId(4)]
        double WorldY { [TypeLibFunc((short) 4), DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(5)]
        double WorldZ { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5), TypeLibFunc((short) 4)] get; }
    }

    /// <summary>
    /// Read-only point list for one pose. It follows the same enumeration and default Item pattern
    /// as ICalibrationPoints but has no Add, Remove or settings.
    /// </summary>
    [TypeLibType((short) 0x1040), Guid("15697ADB-7C4D-462A-9FD8-EF7BA1553A17"), ComImport, DefaultMember("Item")]
    public interface ICalibrationResultsCalibrationPoseCalibrationPoints : IEnumerable
    {
        /// <summary>
        /// Same IEnumVARIANT-to-IEnumerator adaptation as the editable collection, so foreach can
        /// be used over a pose's points.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] [DispId(-4), TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new IEnumerator GetEnumerator();
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)]
        ICalibrationResultsCalibrationPoseCalibrationPoint Item([In] int Index);
        [DispId(1)]
        int Count { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; }
    }

    /// <summary>
    /// Grid description for a pose: origin coordinates, row and column counts as ints with their
    /// spacings as doubles, and the grid type enum, all get-only.
    /// </summary>
    [TypeLibType((short) 0x1040), ComImport, Guid("955398E1-39F0-4157-9F16-9C850D98E2D9")]
    public interface ICalibrationResultsCalibrationPoseGrid
    {
        [DispId(1)]
        double OriginX { [DispId(1), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(2)]
        double OriginY { [DispId(2), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(3)]
        int NumberOfRows { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)] get; }
        [DispId(4)]
        double RowSpacing { [DispId(4), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(5)]
        int NumberOfColumns { [DispId(5), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(6)]
        double ColumnSpacing { [DispId(6), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(7)]
        CalCalibrationGridTypeConstants GridType { [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 4)] get; }
    }
}
