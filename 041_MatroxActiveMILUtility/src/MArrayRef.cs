/*
 * Pins a managed numeric array and gives native code an OLE SAFEARRAY descriptor whose data
 * pointer points at the pinned elements, so the elements are not copied. The general constructor
 * allocates the descriptor through oleaut32. It then writes the feature word, element size, data
 * pointer and one bounds entry per dimension. The typed overloads only choose the type code and
 * element size. GetSafeArray returns the descriptor, which stays usable until Dispose or the
 * finalizer unpins the array and destroys the descriptor.
 */
using System;
using System.Runtime.InteropServices;

namespace Matrox.ActiveMIL.Utility
{
  /// <summary>MArrayRef</summary>
  public class MArrayRef : IDisposable
  {
    /// <summary>Constants</summary>
    protected const ushort VT_I1 = 0x0010;
    /// <summary>
    /// Standard VARTYPE codes, one per supported element type; the constructor adds the chosen code
    /// to DOT_NET_MArrayRef before storing it in the feature word.
    /// </summary>
    protected const ushort VT_UI1 = 0x0011;
    protected const ushort VT_I2 = 0x0002;
    protected const ushort VT_UI2 = 0x0012;
    protected const ushort VT_I4 = 0x0003;
    protected const ushort VT_UI4 = 0x0013;
    protected const ushort VT_I8 = 0x0014;
    protected const ushort VT_UI8 = 0x0015;
    protected const ushort VT_R4 = 0x0004;
    protected const ushort VT_R8 = 0x0005;
    protected const ushort VT_INT_PTR = 0x0025;
    protected const ushort VT_UINT_PTR = 0x0026;

    private const ushort DOT_NET_MArrayRef = 0xA000;
    /// <summary>Member variables.</summary>
    private System.Runtime.InteropServices.GCHandle m_hArray;
    /// <summary>
    /// Unmanaged descriptor from SafeArrayAllocDescriptor, owned by this instance and released in
    /// RealDispose.
    /// </summary>
    private IntPtr m_DescriptorPtr;

    /// <summary>MArrayRef</summary>
    [DllImport("oleaut32.dll")]
    private static extern int SafeArrayAllocDescriptor(uint cDims, ref IntPtr ppsaOut);

    [DllImport("oleaut32.dll")]
    private static extern int SafeArrayDestroyDescriptor(IntPtr psa);

    /// <summary>GetSafeArray</summary>
    public IntPtr GetSafeArray()
    {
      // The pointer refers to memory released by Dispose, so callers must not keep it past this
      // object's lifetime.
      return m_DescriptorPtr;
    }

    /// <summary>Constructor</summary>
    /// <param name="array"> array</param>
    /// <param name="vartype"> vartype</param>
    /// <param name="cbElements"> cbElements</param>
    public MArrayRef(Array array, ushort vartype, uint cbElements)
    {
      // Pinning stops the garbage collector from moving the array, so the address written into the
      // descriptor below stays valid until RealDispose frees the handle.
      m_hArray = GCHandle.Alloc(array, GCHandleType.Pinned);
      // Allocates room for one bounds entry per dimension, which matches the loop below.
      SafeArrayAllocDescriptor((uint)array.Rank, ref m_DescriptorPtr);

      // adjust safe array structure.
      Marshal.StructureToPtr((ushort)(DOT_NET_MArrayRef + vartype), (IntPtr)((long)m_DescriptorPtr + 2), false);
      // The header follows the SAFEARRAY layout: dimension count at 0, feature word at 2, 32-bit
      // element size at 4, lock count at 8, then the data pointer.
      Marshal.StructureToPtr(cbElements, (IntPtr)((long)m_DescriptorPtr + 4), false);
      // The data pointer sits at 8 + IntPtr.Size, which is 12 in a 32-bit process and 16 in a
      // 64-bit one because of pointer alignment.
      Marshal.WriteIntPtr(m_DescriptorPtr, 8 + IntPtr.Size, m_hArray.AddrOfPinnedObject());
      for (int i = 0; i < array.Rank; i++)
      {
        // Each bounds entry is 8 bytes, holding a count and then a lower bound, and the entries
        // start after the data pointer. For an int[3,4] in a 64-bit process, the counts 3 and 4
        // land at offsets 24 and 32.
        Marshal.StructureToPtr((uint)(array.GetLength(i)), (IntPtr)((long)m_DescriptorPtr + 8 + IntPtr.Size + IntPtr.Size + (i * 8)), false);
        // The lower bound goes 4 bytes after its count (28 and 36 in that example), so arrays with
        // nonzero lower bounds keep them.
        Marshal.WriteInt32(m_DescriptorPtr, 12 + IntPtr.Size + IntPtr.Size + (i * 8), array.GetLowerBound(i));
      }
    }

    /// <summary>Overload 1-9</summary>
    public MArrayRef(ref IntPtr[] array) : this(array, VT_INT_PTR, (uint)IntPtr.Size) { }
    /// <summary>
    /// Pointer-sized elements use IntPtr.Size as the stride, so the stride matches the process
    /// bitness.
    /// </summary>
    public MArrayRef(ref UIntPtr[] array) : this(array, VT_UINT_PTR, (uint)IntPtr.Size) { }

    /// <summary>
    /// The overloads pass each element's size in bytes; the arrays are only read, never reassigned,
    /// despite ref.
    /// </summary>
    public MArrayRef(ref Int64[,,,] array) : this(array, VT_I8, 8) { }
    public MArrayRef(ref Int64[,,] array) : this(array, VT_I8, 8) { }
    public MArrayRef(ref Int64[,] array) : this(array, VT_I8, 8) { }
    public MArrayRef(ref Int64[] array) : this(array, VT_I8, 8) { }

    public MArrayRef(ref UInt64[,,,] array) : this(array, VT_UI8, 8) { }
    public MArrayRef(ref UInt64[,,] array) : this(array, VT_UI8, 8) { }
    public MArrayRef(ref UInt64[,] array) : this(array, VT_UI8, 8) { }
    public MArrayRef(ref UInt64[] array) : this(array, VT_UI8, 8) { }

    public MArrayRef(ref Int16[,,,] array) : this(array, VT_I2, 2) { }
    public MArrayRef(ref Int16[,,] array) : this(array, VT_I2, 2) { }
    public MArrayRef(ref Int16[,] array) : this(array, VT_I2, 2) { }
    public MArrayRef(ref Int16[] array) : this(array, VT_I2, 2) { }

    public MArrayRef(ref UInt16[,,,] array) : this(array, VT_UI2, 2) { }
    public MArrayRef(ref UInt16[,,] array) : this(array, VT_UI2, 2) { }
    public MArrayRef(ref UInt16[,] array) : this(array, VT_UI2, 2) { }
    public MArrayRef(ref UInt16[] array) : this(array, VT_UI2, 2) { }

    public MArrayRef(ref Int32[,,,] array) : this(array, VT_I4, 4) { }
    public MArrayRef(ref Int32[,,] array) : this(array, VT_I4, 4) { }
    public MArrayRef(ref Int32[,] array) : this(array, VT_I4, 4) { }
    public MArrayRef(ref Int32[] array) : this(array, VT_I4, 4) { }

    public MArrayRef(ref UInt32[,,,] array) : this(array, VT_UI4, 4) { }
    public MArrayRef(ref UInt32[,,] array) : this(array, VT_UI4, 4) { }
    public MArrayRef(ref UInt32[,] array) : this(array, VT_UI4, 4) { }
    public MArrayRef(ref UInt32[] array) : this(array, VT_UI4, 4) { }

    public MArrayRef(ref float[,,,] array) : this(array, VT_R4, 4) { }
    public MArrayRef(ref float[,,] array) : this(array, VT_R4, 4) { }
    public MArrayRef(ref float[,] array) : this(array, VT_R4, 4) { }
    public MArrayRef(ref float[] array) : this(array, VT_R4, 4) { }

    public MArrayRef(ref double[,,,] array) : this(array, VT_R8, 8) { }
    public MArrayRef(ref double[,,] array) : this(array, VT_R8, 8) { }
    public MArrayRef(ref double[,] array) : this(array, VT_R8, 8) { }
    public MArrayRef(ref double[] array) : this(array, VT_R8, 8) { }

    public MArrayRef(ref sbyte[,,,] array) : this(array, VT_I1, 1) { }
    public MArrayRef(ref sbyte[,,] array) : this(array, VT_I1, 1) { }
    public MArrayRef(ref sbyte[,] array) : this(array, VT_I1, 1) { }
    public MArrayRef(ref sbyte[] array) : this(array, VT_I1, 1) { }

    public MArrayRef(ref byte[,,,] array) : this(array, VT_UI1, 1) { }
    public MArrayRef(ref byte[,,] array) : this(array, VT_UI1, 1) { }
    public MArrayRef(ref byte[,] array) : this(array, VT_UI1, 1) { }
    public MArrayRef(ref byte[] array) : this(array, VT_UI1, 1) { }

    #region IDisposable Members

    /// <summary>Dispose</summary>
    public void Dispose()
    {
      // Skipping the finalizer keeps it from releasing the handle and descriptor a second time.
      RealDispose();
      GC.SuppressFinalize(this);
    }

    /// <summary>Destructor</summary>
    ~MArrayRef()
    {
      // Runs only when Dispose was not called, so an undisposed instance still unpins the array
      // and frees the descriptor.
      RealDispose();
    }

    /// <summary>RealDispose</summary>
    protected virtual void RealDispose()
    {
      // After unpinning, the array may move, so native code must be done with the descriptor
      // before disposal.
      m_hArray.Free();
      // Releases only the descriptor memory; the element storage belongs to the managed array.
      SafeArrayDestroyDescriptor(m_DescriptorPtr);
    }
    #endregion
  }
}
