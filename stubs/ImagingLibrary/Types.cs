// Stand-in for the value types and the hook delegate of the imaging library's function-style
// interface: an object's identifier, the library's integer and the digitizer hook function.
using System;

namespace Matrox.MatroxImagingLibrary
{
    /// <summary>Identifies an object the library allocated; M_NULL (0) identifies none.</summary>
    public struct MIL_ID
    {
        internal readonly long Value;

        internal MIL_ID(long value) { Value = value; }
    }

    /// <summary>The library's integer.</summary>
    public struct MIL_INT
    {
        internal readonly long Value;

        private MIL_INT(long value) { Value = value; }

        public static implicit operator MIL_INT(long value) { return new MIL_INT(value); }
    }

    /// <summary>A function the digitizer calls on a hooked event, with the user data given when it was hooked.</summary>
    public delegate MIL_INT MIL_DIG_HOOK_FUNCTION_PTR(MIL_INT HookType, MIL_ID EventId, IntPtr UserDataPtr);
}
