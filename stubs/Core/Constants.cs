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
        M_NUMBER_OF_IMAGES = 1538,
        M_NUMBER_OF_IMAGE = M_NUMBER_OF_IMAGES,
        M_FRAME_RATE = 1539,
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
        Microsecond = M_SYNCHRONOUS,
        M_ASYNCHRONOUS = 2,
        M_NONE = 0x8000000,
        M_DEFAULT = 0x10000000,
    }

    public enum DispSynchronizationModeConstants
    {
        dispSynchronizationModeAutomatic = 1,
        M_REALTIME = dispSynchronizationModeAutomatic,
    }

    public enum ActiveMILDefaultConstants
    {
        M_DEFAULT = 0x10000000,
    }

    /// <summary>Buffer inquiries and controls; the programs give them as numbers (9000 to 9002: drawing through GDI).</summary>
    public enum ImInquireAndControlConstants
    {
    }

    public enum DispClearOverlayConstants
    {
        M_DEFAULT = 0x10000000,
        M_OVERLAY_CLEAR = 1,
    }

    /// <summary>Grab modes; the programs give the asynchronous ones as numbers (2, and 3 for queued grabs).</summary>
    public enum DigGrabModeConstants
    {
        digSynchronous = 1,
    }

    public enum DigGrabWaitConstants
    {
        M_GRAB_END = 3,
        End = M_GRAB_END,
    }

    /// <summary>Whether text is written on a box of the background colour.</summary>
    public enum GraBackgroundModeConstants
    {
        M_TRANSPARENT = 1,
        M_OPAQUE = 2,
    }

    public enum ThrStateConstants
    {
        M_SIGNALED = 16,
        M_NOT_SIGNALED = 32,
    }

    public enum ThrWaitOptionConstants
    {
        M_EVENT_WAIT = 536870912,
        M_THREAD_SOFTWARE_TRIGGER = 4,
    }

    public enum ThrBusMasterCopyModeConstants
    {
        M_CONTIGUOUS = 1,
    }
}
