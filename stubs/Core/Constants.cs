// Stand-in for the imaging library's core enumerations: only the members the programs name.
// Where programs spell one constant in two ways, both spellings are declared, the later equal to the first.
namespace Matrox.ActiveMIL
{
    public enum RoiModeConstants
    {
        M_RECTANGLE = 1,
    }

    public enum ImParameterConstants
    {
        M_SIZE_X = 1536,
        imSizeX = M_SIZE_X,
        M_SIZE_Y = 1537,
        imSizeY = M_SIZE_Y,
    }

    public enum ImBandConstants
    {
        M_ALL_BANDS = -1,
        imAllBands = M_ALL_BANDS,
    }

    /// <summary>Pixel formats for Get and Put; the programs give them as numbers.</summary>
    public enum ImFormatConstants
    {
    }

    /// <summary>Timer synchronisation modes; the programs give them as numbers or by name.</summary>
    public enum AppTimerSynchronizationModeConstants
    {
        M_SYNCHRONOUS = 1,
        appTimerSynchronizationHost = M_SYNCHRONOUS,
    }

    public enum DispSynchronizationModeConstants
    {
        dispSynchronizationModeAutomatic = 1,
    }

    public enum DispClearOverlayConstants
    {
        M_DEFAULT = 0x10000000,
        M_OVERLAY_CLEAR = 1,
    }
}
