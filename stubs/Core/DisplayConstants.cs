// Stand-in for the imaging library's display, file format and property page enumerations: only the
// members the programs name. A number a program casts is the member's value.
namespace Matrox.ActiveMIL
{
    public enum DispNoTearingModeConstants
    {
        M_DISABLE = 0,
        M_ENABLE = 1,
    }

    public enum DispInterpolationModeConstants
    {
        M_DEFAULT = 268435456,
        M_NEAREST_NEIGHBOR = 1,
    }

    public enum DispViewModeConstants
    {
        M_DEFAULT = 268435456,
        M_AUTO_SCALE = 2,
        M_MULTI_BYTES = 3,
        M_BIT_SHIFT = 4,
    }

    /// <summary>When a display's region of interest is emptied: at the start of a definition by the mouse (input), at its end (output), or both.</summary>
    public enum DispROIResetModeConstants
    {
        ImResetROIInput = 1,
        ImResetROIOutput = 2,
        ImResetROIBoth = 3,
    }

    /// <summary>The pages of the display's property dialog; programs give them as numbers (64: region of interest).</summary>
    public enum DispPropertyPagesConstants
    {
    }

    public enum DigPropertyPagesConstants
    {
        M_ALL = 0xffffff,
    }

    public enum ImFileFormatConstants
    {
        M_MIL = 1,
        M_BMP = 2,
        M_TIFF = 3,
    }
}
