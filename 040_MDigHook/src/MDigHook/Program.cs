using Matrox.MatroxImagingLibrary;
using System;
using System.Runtime.InteropServices;

#pragma warning disable

namespace MDigHook
{
    class Program
    {
        // Number of frames acquisition.
        private const Int32 NB_GRAB_MAX = 20;
        public class UserDataStruct
        {
            public MIL_ID[] MilImage;
            public MIL_ID MilDigitizer;
            public MIL_ID GrabEndEvent;
            public Int32 NbGrabStart;
            public Int32 NbGrabEnd;
            public Int32 NbFrames;
            public double Time;
        }

        [STAThread]
        public static void Main(string[] args)
        {

            var MilApplication = MIL.M_NULL;
            var MilSystem = MIL.M_NULL;
            var MilDisplay = MIL.M_NULL;
            var MilDigitizer = MIL.M_NULL;
            var MilImage = new MIL_ID[NB_GRAB_MAX];
            var MilGraImage = MIL.M_NULL;

            // Hook function pointers.
            MIL_DIG_HOOK_FUNCTION_PTR GrabStartHookHandlerPtr, GrabEndHookHandlerPtr;

            int t, NbFrames;

            // Structure for the user's grab hook data.
            UserDataStruct UserHookData = new UserDataStruct();

            int i;

            NbFrames = 0;
            i = 0;

            // Allocate defaults.
            MIL.MappAllocDefault(MIL.M_DEFAULT, ref MilApplication, ref MilSystem, ref MilDisplay, ref MilDigitizer, ref MilGraImage);

            // Disable error printing while allocating the sequence frames.
            MIL.MappControl(MIL.M_ERROR, MIL.M_PRINT_DISABLE);

            // Allocate the sequence frames.
            NbFrames = 0;
            // Buffers are allocated until NB_GRAB_MAX is reached or MbufAlloc2d returns M_NULL.
            // Error printing is off meanwhile, so a failed allocation stops the loop quietly.
            while (NB_GRAB_MAX > NbFrames)
            {
                MIL_INT Width;
                MIL_INT Height;
                MIL_ID SizeXResult = MIL.M_NULL;
                MIL_ID SizeYResult = MIL.M_NULL;

                Width = MIL.MdigInquire(MilDigitizer, MIL.M_SIZE_X, ref SizeXResult);
                Height = MIL.MdigInquire(MilDigitizer, MIL.M_SIZE_Y, ref SizeYResult);


                MIL.MbufAlloc2d(MilSystem,
                                Width,
                                Height,
                                MIL.M_UNSIGNED + 8,
                                12L,
                                ref MilImage[NbFrames]);

                if (MilImage[NbFrames].Equals(MIL.M_NULL))
                    break;

                // Clear the buffers.
                MIL.MbufClear(MilImage[NbFrames], 0xFF);

                NbFrames++;
            }

            // Enable error printing again.
            MIL.MappControl(MIL.M_ERROR, MIL.M_PRINT_ENABLE);

            //Save the number of allocated buffers in the sequence.
            NbFrames--;
            // The count is reduced by one and that buffer is released. From here on, the sequence
            // uses only MilImage[0..NbFrames-1].
            MIL.MbufFree(MilImage[NbFrames]);

            // Allocate the event for the user based grab-end hook handler.
            MIL.MthrAlloc(MilSystem, MIL.M_EVENT, MIL.M_DEFAULT, MIL.M_NULL, MIL.M_NULL, ref UserHookData.GrabEndEvent);

            UserHookData.MilDigitizer = MilDigitizer;
            UserHookData.MilImage = MilImage;

            UserHookData.NbFrames = NbFrames;

            // Set the grab counters to their start value.
            UserHookData.NbGrabStart = -1 - 1;
            UserHookData.NbGrabEnd = -1 - 1;

            UserHookData.Time = 0.0;

            // This is a live preview into the display buffer. It must be halted before the hooked
            // single grabs start.
            MIL.MdigGrabContinuous(MilDigitizer, MilGraImage);

            Console.Write("\nDIGITIZER HOOK:\n");
            Console.Write("---------------\n\n");
            Console.Write("Press <Enter> to record the sequence using grab hook.\n\n");
            Console.ReadKey();
            MIL.MdigHalt(MilDigitizer);

            // The handle keeps UserHookData reachable while MIL holds it as an IntPtr. It is freed
            // only after both hooks are removed, so no callback can dereference a freed handle.
            GCHandle gch = GCHandle.Alloc(UserHookData);

            // Get pointers on the hook handler functions.
            GrabStartHookHandlerPtr = new MIL_DIG_HOOK_FUNCTION_PTR(GrabStart);
            GrabEndHookHandlerPtr = new MIL_DIG_HOOK_FUNCTION_PTR(GrabEnd);

            // Install the user functions as hook functions.
            MIL.MdigHookFunction(MilDigitizer, MIL.M_GRAB_START, GrabStartHookHandlerPtr, (IntPtr)gch);
            MIL.MdigHookFunction(MilDigitizer, MIL.M_GRAB_END, GrabEndHookHandlerPtr, (IntPtr)gch);

            // The grab scale is set after the continuous grab has been halted and before the
            // sequence starts.
            MIL.MdigControl(MilDigitizer, MIL.M_GRAB_SCALE, 1.0);
            MIL.MdigControl(MilDigitizer, MIL.M_GRAB_MODE, MIL.M_ASYNCHRONOUS_QUEUED);

            // Grab the first frame now.
            MIL.MdigGrab(MilDigitizer, MilImage[0]);

            // And wait for grab end.
            while (UserHookData.NbGrabEnd < NbFrames)
            {
                // The auto-reset event lets one wait cover several grab ends. The display
                // therefore shows only the latest finished buffer.
                MIL.MthrWait(UserHookData.GrabEndEvent,
                             MIL.M_EVENT_WAIT_AND_RESET);

                // The buffer just finished is NbGrabEnd - 1. Negative values belong to the warm-up
                // grabs, so nothing is drawn for them.
                t = UserHookData.NbGrabEnd - 1;

                if (t >= 0)
                {
                    Console.Write($"\rBuffer #{t} grabbed.   ");
                    MIL.MgraText(MIL.M_DEFAULT, MilImage[t], 32, 32, t.ToString());
                    MIL.MbufCopy(MilImage[t], MilGraImage);
                }
            }

            // Wait for last grab sequence end.
            MIL.MdigGrabWait(MilDigitizer, MIL.M_GRAB_END);

            // Compute frame rate.
            Console.Write($"\n\n{UserHookData.NbGrabStart} frames grabbed, at a frame rate of {UserHookData.NbGrabStart / UserHookData.Time:0.00} frames/sec ({1000 * UserHookData.Time / UserHookData.NbGrabStart:0.00} ms/frame).\n");

            // Generate the image sequence from the frame buffers.
            Console.Write("Press <enter> to end the playback.\n");

            // Play back the frame buffers until a key is pressed.
            while (!Console.KeyAvailable)
            {
                // Play the sequence.
                for (i = 0; i <= NbFrames - 1; i++)
                {
                    // The delay is the grab period minus the copy time. For example, 33.3 ms per
                    // frame minus a 2 ms copy gives 31.3 ms. If the copy takes longer than the
                    // period, the value goes negative.
                    double ProcessFrameTime = 0.0;

                    // The timer is reset per frame, so only the copy time is measured.
                    MIL.MappTimer(MIL.M_TIMER_RESET + MIL.M_SYNCHRONOUS);

                    // Copy next image to display buffer.
                    MIL.MbufCopy(MilImage[i], MilGraImage);

                    // Get time to determine frame rate.
                    MIL.MappTimer(MIL.M_TIMER_READ + MIL.M_SYNCHRONOUS, ref ProcessFrameTime);

                    // If it is faster than the grab, delay it.
                    ProcessFrameTime = (UserHookData.Time / UserHookData.NbGrabStart) - ProcessFrameTime;

                    // Delay it.
                    MIL.MappTimer(MIL.M_TIMER_WAIT, ref ProcessFrameTime);
                }
            }

            // Empty keyboard buffer.
            Console.ReadKey();

            // Unhooking must come before gch.Free and MthrFree, because both the handle and the
            // event are used inside the callbacks.
            MIL.MdigHookFunction(MilDigitizer, MIL.M_GRAB_START + MIL.M_UNHOOK, GrabStartHookHandlerPtr, (IntPtr)gch);
            MIL.MdigHookFunction(MilDigitizer, MIL.M_GRAB_END + MIL.M_UNHOOK, GrabEndHookHandlerPtr, (IntPtr)gch);

            // Make sure the hook data has been freed.
            gch.Free();

            MIL.MthrFree(UserHookData.GrabEndEvent);

            // Only the NbFrames buffers still allocated are freed, matching the one released after
            // allocation.
            for (i = 0; i <= NbFrames - 1; i++)
            {
                MIL.MbufFree(MilImage[i]);
            }

            MIL.MappFreeDefault(MilApplication, MilSystem, MilDisplay, MilDigitizer, MilGraImage);
        }

        private static MIL_INT GrabStart(MIL_INT HookType,
                                         MIL_ID EventId,
                                         IntPtr UserStructPtr)
        {
            // The pointer passed to MdigHookFunction is a GCHandle, so Target gives back the same
            // UserHookData object that Main reads.
            var UserStruct = (UserDataStruct)((GCHandle)UserStructPtr).Target;
            UserStruct.NbGrabStart++;

            // Get time to determine frame rate.
            if (UserStruct.NbGrabStart == 0)
            {
                // The timer restarts at the first counted start, so Time covers exactly NbFrames
                // grab starts.
                MIL.MappTimer(MIL.M_TIMER_RESET + 8, ref UserStruct.Time);
            }

            // Each start queues the next grab, which keeps the digitizer busy back to back. The
            // grab started at count k fills MilImage[k], so buffers 0..NbFrames-1 are each written
            // once.
            if (UserStruct.NbGrabStart < UserStruct.NbFrames)
            {
                // Check if first frame
                if (UserStruct.NbGrabStart < 0)
                {
                    // The warm-up grab also goes into buffer 0, which is overwritten when the
                    // count reaches 0.
                    MIL.MdigGrab(UserStruct.MilDigitizer, UserStruct.MilImage[0]);
                }
                else
                {
                    MIL.MdigGrab(UserStruct.MilDigitizer, UserStruct.MilImage[UserStruct.NbGrabStart]);
                }
            }
            else
            {
                // Once the count reaches NbFrames, no grab is queued and the timer value becomes
                // the elapsed time. For example, 19 frames in 0.633 s gives about 30 frames/sec.
                MIL.MappTimer(MIL.M_TIMER_READ + 8, ref UserStruct.Time);
            }

            return 0;
        }

        private static MIL_INT GrabEnd(MIL_INT HookType,
                                       MIL_ID EventId,
                                       IntPtr UserStructPtr)
        {
            var UserStruct = (UserDataStruct)((GCHandle)UserStructPtr).Target;

            // The counter is bumped before the event is signalled, so Main never wakes to a stale
            // count.
            UserStruct.NbGrabEnd++;

            MIL.MthrControl(UserStruct.GrabEndEvent,
                            MIL.M_EVENT_SET,
                            MIL.M_SIGNALED);

            return 0;
        }
    }
}
