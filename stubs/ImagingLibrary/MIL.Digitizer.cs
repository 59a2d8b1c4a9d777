// Stand-in for the imaging library's digitizer functions, on the core stand-in's camera: grabs
// into image buffers, synchronous or queued behind the grab in progress, and hook functions called with their
// user data on the camera's grab start and grab end.
using System;
using System.Collections.Generic;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL;

namespace Matrox.MatroxImagingLibrary
{
    public static partial class MIL
    {
        private static readonly Dictionary<Tuple<long, long, Delegate, IntPtr>, EventHandler> hooks = new Dictionary<Tuple<long, long, Delegate, IntPtr>, EventHandler>();

        /// <summary>Grabs every frame into the image until halted.</summary>
        public static void MdigGrabContinuous(MIL_ID DigitizerId, MIL_ID DestImageId)
        {
            var digitizer = Get<AxMDigitizer>(DigitizerId);
            digitizer.Image = Get<AxMImage>(DestImageId);
            digitizer.GrabContinuous();
        }

        public static void MdigHalt(MIL_ID DigitizerId)
        {
            Get<AxMDigitizer>(DigitizerId).Halt();
        }

        /// <summary>Grabs the next frame into the image; in queued mode, queues the grab and returns at once.</summary>
        public static void MdigGrab(MIL_ID DigitizerId, MIL_ID DestImageId)
        {
            var digitizer = Get<AxMDigitizer>(DigitizerId);
            lock (digitizer)
            {
                digitizer.Image = Get<AxMImage>(DestImageId);
                digitizer.Grab();
            }
        }

        /// <summary>Returns when the grabs queued have ended.</summary>
        public static void MdigGrabWait(MIL_ID DigitizerId, long Flag)
        {
            Get<AxMDigitizer>(DigitizerId).GrabWait(DigGrabWaitConstants.M_GRAB_END);
        }

        /// <summary>M_GRAB_SCALE: the scale of the grabbed frames, in both directions; M_GRAB_MODE: synchronous (the default) or M_ASYNCHRONOUS_QUEUED.</summary>
        public static void MdigControl(MIL_ID DigitizerId, long ControlType, double ControlValue)
        {
            var digitizer = Get<AxMDigitizer>(DigitizerId);
            if (ControlType == M_GRAB_SCALE) digitizer.ScaleX = digitizer.ScaleY = ControlValue;
            else if (ControlType == M_GRAB_MODE) digitizer.GrabMode = (DigGrabModeConstants)ControlValue;
        }

        /// <summary>Hooks the function to the grab start or grab end; with M_UNHOOK added, removes that hook.</summary>
        public static void MdigHookFunction(MIL_ID DigitizerId, long HookType, MIL_DIG_HOOK_FUNCTION_PTR HookHandlerPtr, IntPtr UserDataPtr)
        {
            var digitizer = Get<AxMDigitizer>(DigitizerId);
            long type = HookType & ~M_UNHOOK;
            var key = Tuple.Create(DigitizerId.Value, type, (Delegate)HookHandlerPtr, UserDataPtr);
            EventHandler handler;
            lock (hooks)
            {
                if ((HookType & M_UNHOOK) != 0)
                {
                    if (!hooks.TryGetValue(key, out handler)) return;
                    hooks.Remove(key);
                    if (type == M_GRAB_START) digitizer.GrabStart -= handler; else digitizer.GrabEnd -= handler;
                    return;
                }
                hooks[key] = handler = (sender, e) => HookHandlerPtr(type, M_NULL, UserDataPtr);
            }
            if (type == M_GRAB_START) { digitizer.GrabStart += handler; digitizer.GrabStartEvent = true; }
            else { digitizer.GrabEnd += handler; digitizer.GrabEndEvent = true; }
        }
    }
}
