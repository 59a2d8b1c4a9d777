namespace Matrox.ActiveMIL.Calibration
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The types the calibration interop code names and that its first files lacked: the coclass
    /// interface, the event interface of the class and the enums, each with only the members that
    /// this part, its wrapper and the programs use. Values are plain distinct numbers, except where
    /// the code casts a number to a member.
    /// </summary>
    [ComImport, Guid("38706787-53D1-448A-86B6-B19DA6498B4A"), CoClass(typeof(MCalibrationClass))]
    public interface MCalibration : ICalibrationControl, ICalibrationEvents_Event
    {
    }

    /// <summary>
    /// Event side of MCalibrationClass; the class declares no .NET events, so it has no members.
    /// </summary>
    [ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface ICalibrationEvents_Event
    {
    }

    public enum CalCalibrationAlgorithmConstants
    {
    }

    public enum CalCalibrationGridTypeConstants
    {
    }

    public enum CalCalibrationMethodConstants
    {
    }

    /// <summary>How the grid's dots are fitted: a polynomial for a distorting lens, or a perspective camera.</summary>
    public enum CalCalibrationModeConstants
    {
        calPolynomial = 1,
        calPerspective = 2
    }

    public enum CalCalibrationPlaneConstants
    {
    }

    public enum CalCalibrationStatusConstants
    {
    }

    public enum CalConvertCoordinateSystemModeConstants
    {
    }

    public enum CalConvertResultTypeConstants
    {
    }

    public enum CalCoordinateSystemConstants
    {
        M_ABSOLUTE_COORDINATE_SYSTEM = 1,
        M_RELATIVE_COORDINATE_SYSTEM = 2,
        M_TOOL_COORDINATE_SYSTEM = 3,
        M_CAMERA_COORDINATE_SYSTEM = 4
    }

    public enum CalCoordinateSystemOperationConstants
    {
        M_TRANSLATION_AND_ROTATION = 1,
        M_ROTATION_XYZ_GIVEN_XYZ_ANGLES = 2
    }

    public enum CalDrawOperationConstants
    {
    }

    public enum CalForegroundPixelValueConstants
    {
    }

    public enum CalInquireAndControlConstants
    {
    }

    public enum CalInterpolationModeConstants
    {
        calNearestNeighbor = 1,
        M_BILINEAR = 2
    }

    public enum CalOldConstants
    {
    }

    public enum CalOutputUnitConstants
    {
        M_CALIBRATION_UNITS_PIXEL = 1,
        M_CALIBRATION_UNITS_WORLD = 2
    }

    public enum CalOverscanModeConstants
    {
        calOverscanEnable = 1,
        M_OVERSCAN_CLEAR = 2
    }

    public enum CalPoseDrawOperationConstants
    {
    }

    /// <summary>
    /// The wrapper passes (CalPropertyPagesConstants)16777215 for every page.
    /// </summary>
    public enum CalPropertyPagesConstants
    {
        calAllPropertyPages = 0xffffff
    }

    public enum CalResultTypeConstants
    {
    }

    public enum CalStreamTypeConstants
    {
    }

    public enum CalTransformationTypeConstants
    {
        calTranslationAndRotation = 1
    }
}
