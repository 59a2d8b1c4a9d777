/*
 * Declares the outgoing event interface of the calibration control and a matching parameterless
 * delegate that .NET event handlers use for ResultsModified.
 */
namespace Matrox.ActiveMIL.Calibration
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void ICalibrationEvents_ResultsModifiedEventHandler();

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable), Guid("A1592492-137D-11D3-AEC0-006008AB3788")]
    public interface ICalibrationEvents
    {
        /// <summary>
        /// The interface is dispatch-only, so the native side raises this event through
        /// IDispatch::Invoke with id 100. PreserveSig keeps the raw COM signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig, DispId(100)]
        void ResultsModified();
    }
}
