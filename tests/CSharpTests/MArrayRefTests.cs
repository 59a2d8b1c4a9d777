/*
 * Checks that MArrayRef pins a managed array and describes it through a COM SAFEARRAY-layout
 * descriptor. AssertDescriptor reads that descriptor's raw memory at fixed offsets. Pinned reads
 * the wrapper's private GCHandle by reflection to see whether the pin is still held.
 */
using System;
using System.Reflection;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL.Utility;
using Xunit;

namespace CSharpTests
{
  public class MArrayRefTests
  {
    // The descriptor as the component reads it: dimensions, element size, data pointer, bounds {count, lower bound}.
    static void AssertDescriptor(MArrayRef wrap, Array array, int elementSize)
    {
      IntPtr sa = wrap.GetSafeArray();
      Assert.Equal(array.Rank, Marshal.ReadInt16(sa));
      Assert.Equal(elementSize, Marshal.ReadInt32(sa, 4));
      // The data pointer sits at 8 + IntPtr.Size: 12 on 32-bit, 16 on 64-bit. Equality proves it
      // points at the pinned array's own first element.
      Assert.Equal(Marshal.UnsafeAddrOfPinnedArrayElement(array, 0), Marshal.ReadIntPtr(sa, 8 + IntPtr.Size));
      for (int i = 0; i < array.Rank; i++)
      {
        // Each bound takes 8 bytes after the data pointer, indexed in dimension order: for
        // double[3, 5], bound 0 must read 3 and bound 1 must read 5.
        Assert.Equal(array.GetLength(i), Marshal.ReadInt32(sa, 8 + 2 * IntPtr.Size + 8 * i));
        Assert.Equal(0, Marshal.ReadInt32(sa, 12 + 2 * IntPtr.Size + 8 * i));
      }
    }

    static bool Pinned(MArrayRef wrap)
    {
      return ((GCHandle)typeof(MArrayRef).GetField("m_hArray", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(wrap)).IsAllocated;
    }

    [Fact]
    public void DescriptorDescribesThePinnedArrayUntilDisposed()
    {
      var line = new short[7];
      var table = new double[3, 5];
      var wrapLine = new MArrayRef(ref line);
      var wrapTable = new MArrayRef(ref table);
      AssertDescriptor(wrapLine, line, 2);
      AssertDescriptor(wrapTable, table, 8);
      Assert.True(Pinned(wrapTable));
      wrapLine.Dispose();
      wrapTable.Dispose();
      Assert.False(Pinned(wrapLine));
      Assert.False(Pinned(wrapTable));
    }
  }
}
