namespace Matrox.ActiveMIL.ImageProcessing {
    using System;
    using System.Collections;
    using System.Diagnostics;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The MappingTool object defines the Matrices class.
    ///                This Matrices object defines a collection of Matrix objects.
    ///                Several image processing operations, such as convolution (Filter3x3), dilation/erosion (Dilate, Erode,
    ///                ErodeGray, DilateGray, OpenGray, CloseGray), and local statistics operations (LocalStdDev, LocalMaximum, LocalMinimum,
    ///                LocalMedian), among others, use these Matrix objects.
    ///                <p>
    ///                A Matrix object is a one-dimensional or two-dimensional array of arbitrary values. It
    ///                specifies the coefficients, values, or weights to be used to perform many image
    ///                processing operations, such as convolution, erosion/dilation, or to compute local
    ///                statistics. 
    ///                </p>
    ///                A Matrix object is composed of:
    ///                <br><ul>
    ///                <br>- The matrix coefficients, or values
    ///                <br>- The size of the matrix in the X direction of the matrix
    ///                <br>- The size of the matrix in the Y direction of the matrix
    ///                <br>- The center of the matrix in the X direction
    ///                <br>- The center of the matrix in the Y direction
    ///                </ul></br>
    ///                <p>
    ///                For operations that must cycle through the matrix indices, such as convolution,
    ///                erosion/dilation, or local statistics, indexing starts at the origin (top left corner
    ///                in a 2D image) of the image and ends at the destination image's bottom right corner,
    ///                following an arrival reference, left to right, then top to bottom (top to bottom, left
    ///                to right for an image buffer rotated 90 degree).
    ///                </p>
    ///                <p>
    ///                The value used as a multiplication factor when computing the result of an operation
    ///                that requires a matrix, is the matrix value at the location indexed by the destination
    ///                pixel. The following matrix, for example, applies most of its coefficient to the last
    ///                source pixel of a left-to-right and top-to-bottom operation. As opposed to the matrix
    ///                values themselves, which are based on coordinates centered in the middle of a matrix,
    ///                pixel indexing in a matrix or a kernel is always zero based lower bound, separated by a
    ///                comma.
    ///                </p>
    ///                <p>
    ///                Example:
    ///                </p>
    ///                <PRE>Myoperation (Src, Dest, MyMatrix)
    ///                <br>Destination  = Source(destination_index_x-1, destination_index_y-1) * MyMatrix (0,0) + 
    ///                               Source(destination_index_x  , destination_index_y-1) * MyMatrix (1,0) + 
    ///                               Source(destination_index_x+1, destination_index_y-1) * MyMatrix (2,0) +
    ///                               Source(destination_index_x-1, destination_index_y  ) * MyMatrix (0,1) + 
    ///                               Source(destination_index_x  , destination_index_y  ) * MyMatrix (1,1) +
    ///                               Source(destination_index_x+1, destination_index_y  ) * MyMatrix (2,1) +
    ///                               Source(destination_index_x-1, destination_index_y+1) * MyMatrix (0,2) +
    ///                               Source(destination_index_x  , destination_index_y+1) * MyMatrix (1,2) +
    ///                               Source(destination_index_x+1, destination_index_y+1) * MyMatrix (2,2);</PRE>
    ///                <p>
    ///                The serialization process for a Matrix object consist of saving the matrix attributes
    ///                and the matrix coefficients to a text file.
    ///                </p>
    ///                <p>
    ///                You should never create the Matrices object directly. Always use the Add method provided
    ///                by the MappingTool object to create Matrix object and add them to a Matrices collection.
    ///                </p>
    ///                <para>
    ///                To create Matrix objects:
    ///                </para>
    ///                <PRE>Dim <I>MyMatrices</I> As <I>MappingTool</I>.<I>Matrices</I>, <I>MyMatrix</I> As <I>MappingTool</I>.<I>Matrix</I>, <I>MyIndex</I> As Long
    ///                Set <I>MyMatrices</I> = <I>MyMappingTool</I>.<I>Matrices</I>
    ///                <br>MyIndex = <I>MyMatrices</I>.<I>Add</I>(SizeX, SizeY)
    ///                <br>Set <I>MyMatrix</I> = <I>MyMatrices</I>.<I>Item</I>(MyIndex)
    ///                </PRE>
    ///                <para>
    ///                To create predefined Matrices collection:
    ///                </para>
    ///                <PRE>Dim <I>MyMatrices</I> As <I>MappingTool</I>.<I>Matrices</I>
    ///                <br>Set <I>MyMatrices</I> = <I>MyMappingTool</I>.<I>Matrices</I>
    ///                <br>MyMatrices.<I>Load</I> MyMatrixFileName
    ///                </PRE>
    ///                <br>
    ///                Most of the methods provided by the MappingTool use a vector of matrix or Kernel. A
    ///                vector of matrix or kernel can be created using the methods described below. The
    ///                following sample code shows how to create a vector of kernels, or one matrix and how to
    ///                use the Filter3x3 method.
    ///                <br>
    ///                <PRE><I>Dim</I>  MyBufferSource  As Buffer
    ///                <br><I>Dim</I>  MyBufferDest    As Buffer
    ///                <br>
    ///                <br>      <I>Dim MyKernels</I>    As Kernels
    ///                <br><I>Dim MyMatrices</I>   As Matrices
    ///                <br>
    ///                <br>      <I>Dim</I> MyKernel     As Kernel
    ///                <br><I>Dim</I> MyMatrix     As Matrix
    ///                <br>
    ///                <br>      <I>Dim</I> MyIndex          As Long
    ///                <br>
    ///                <br>  MyIndex = 0
    ///                <br>
    ///                <br>  Set <I>MyKernels</I> = <I>MyMappingTool</I>.<I>Kernels</I>
    ///                <br>  Set MyKernel = <I>MyKernels(MyIndex)</I>
    ///                <br>  MyKernel.Data(-1,-1) = 1.0
    ///                <br>  MyKernel.Data(0,-1) = 2.0
    ///                <br>  MyKernel.Data(1,-1) = 4.0
    ///                <br>  MyKernel.Data(-1,0) = 8.0
    ///                <br>  MyKernel.Data(0,0) = 16.0
    ///                <br>  MyKernel.Data(1,0) = 8.0
    ///                <br>  MyKernel.Data(-1,1) = 1.0
    ///                <br>  MyKernel.Data(0,1) = 2.0
    ///                <br>  MyKernel.Data(1,1) = 1.0
    ///                <br>  MyKernel.Divisor = CDbl(MyKernel.Data(-1, -1) + _
    ///                <br>                         <I>MyKernel</I>.<I>Data</I>( 0, -1) + _
    ///                <br>                         <I>MyKernel</I>.<I>Data</I>( 1, -1) + _
    ///                <br>                         <I>MyKernel</I>.<I>Data</I>(-1,  0) + _
    ///                <br>                         <I>MyKernel</I>.<I>Data</I>( 0,  0) + _
    ///                <br>                         <I>MyKernel</I>.<I>Data</I>( 1,  0) + _
    ///                <br>                         <I>MyKernel</I>.<I>Data</I>(-1,  1) + _
    ///                <br>                         <I>MyKernel</I>.<I>Data</I>( 0,  1) + _
    ///                <br>                         <I>MyKernel</I>.<I>Data</I>( 1,  1))
    ///                <br>
    ///                <br>  Set <I>MyMatrices</I> = <I>MyMappingTool</I>.<I>Matrices</I>
    ///                <br>  Set MyMatrix = <I>MyMatrices(MyIndex)</I>
    ///                <br>  MyMatrix.Data(0,0) = 0
    ///                <br>  MyMatrix.Data(1,0) = -1
    ///                <br>  MyMatrix.Data(2,0) = 0
    ///                <br>  MyMatrix.Data(0,1) = -1
    ///                <br>  MyMatrix.Data(1,1) = 4
    ///                <br>  MyMatrix.Data(2,1) = -1
    ///                <br>  MyMatrix.Data(0,2) = 0
    ///                <br>  MyMatrix.Data(1,2) = -1
    ///                <br>  MyMatrix.Data(2,2) = 0
    ///                <br>
    ///                <br>  <I>MyMappingTool</I>.<I>Filter3x3</I> <I>MyBufferSource</I>, <I>MyBufferDest</I>, MyKernel, , BandInput
    ///                <br>  <I>MyMappingTool</I>.<I>Filter3x3</I> <I>MyBufferSource</I>, <I>MyBufferDest</I>, MyMatrix, , BandInput
    ///                </PRE>
    ///    </summary>
    [Guid("4348802F-C3AF-4A88-81E1-E2004B8C44CE")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("Item")]
    [ComImport()]
    public class MatricesClass : IMatrices, Matrices, IEnumerable {
        
        /// <summary>
        /// Dispatch id 0 makes this the default member, matching the DefaultMember("Item")
        /// attribute on the class, so a COM client's MyMatrices(MyIndex) resolves here. The index
        /// to pass is the int returned by Add or Load. The returned Matrix is marshaled as a COM
        /// interface pointer, not a copy, so writes through it change the entry held in the
        /// collection.
        /// </summary>
        [DispId(0)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Matrix Item([In()] int Index);

        // Creates a new Matrix object and adds it to the Matrices collection.
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int Add([In()] int SizeX = 3, [In()] int SizeY = 3);

        // Creates a new Matrix object filled in with values defined in the specified text file and adds it to the Matrices collection.
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int Load(
                        [In()]
                        [MarshalAs(UnmanagedType.BStr)]
                        string FileName);

        // Removes the specified Matrix from the Matrices collection.
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Remove([In()] int Index);

        // Gets a reference to the Microsoft provided IEnumerator instance that supports
        //                        simple iteration over the Matrices collection.
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// The MatrixClass defines an array of limited number of arbitrary values, both positive and negative.
    ///    </summary>
    [Guid("FD0C7AC3-CDCC-4B77-9D93-29FFD7EADEC1")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class MatrixClass : IMatrix, Matrix {
        
        /// <summary>
        /// Setter half of the Data property. It shares dispatch id 1 with the getter below, and
        /// late-bound clients see the pair as one indexed property, so the two ids must stay equal.
        /// The value to store comes last, after X and Y. X and Y are zero-based indices into the
        /// matrix, so (1,1) is the middle of a 3x3 matrix.
        /// </summary>
        [DispId(1)]
        [TypeLibFunc(TypeLibFuncFlags.FBindable)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Data([In()] int X, [In()] int Y, [In()] double retval);

        /// <summary>
        /// Getter half of the Data property, on the same dispatch id 1 as the setter above. It
        /// reads one coefficient at zero-based column X and row Y as a double, for example (2,2) is
        /// the bottom-right value of a 3x3 matrix.
        /// </summary>
        [DispId(1)]
        [TypeLibFunc(TypeLibFuncFlags.FBindable)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern double Data([In()] int X, [In()] int Y);

        // Extracts a copy of the Matrix's data contained in the matrix.
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Get(
                        [In(), Out()]
                        [MarshalAs(UnmanagedType.Struct)]
                        ref object UserArray);

        // Sets the Matrix object's data contained in the matrix.
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Put(
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object UserArray);

        // Saves the Matrix object's attributes and data to the specified text file.
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save(
                        [In()]
                        [MarshalAs(UnmanagedType.BStr)]
                        string FileName);
    }
    
    /// <summary>
    ///
    ///                The PolarParameters object defines a selection of parameters for polar-to-rectangular
    ///                transformation. 
    ///                <P>
    ///                You should never create the PolarParameters object directly. Always use the
    ///                CreatePolarParameters method provided by the MappingTool object to create the
    ///                PolarParameters object. Once the PolarParameters object is created, you must use the
    ///                methods, properties and events it provides to manipulate it.
    ///                </P>
    ///                <para>
    ///                To create the PolarParameters object:
    ///                </para>
    ///                <PRE>
    ///                Dim MyPolarParameters As <I>MappingTool</I>.<I>PolarParameters</I>
    ///                <br>
    ///                <br>Set MyPolarParameters = <I>MyMappingTool</I>.<I>CreatePolarParameters</I>
    ///                </PRE>
    ///    </summary>
    [Guid("BDB98F36-2D6F-11D2-9A42-00A024D24BF2")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class PolarParametersClass : IPolarParameters, PolarParameters {
        
        // Returns dimensions for a rectangular image based on polar image dimensions.
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CalculateRectangularSize([In()] [Out()] ref double SizeX,
                        [In()] [Out()] ref double SizeY);

        // Returns dimensions for a polar image based on rectangular image dimensions.
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CalculatePolarSize([In()] [Out()] ref double AngleSize, [In()] [Out()] ref double RadiusSize);

        [DispId(1)]
        public virtual extern double CenterX { [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(2)]
        public virtual extern double CenterY { [DispId(2), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(2), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(3)]
        public virtual extern double StartRadius { [DispId(3), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(3), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(4)]
        public virtual extern double EndRadius { [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(5)]
        public virtual extern double StartAngle { [DispId(5), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(5), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(6)]
        public virtual extern double EndAngle { [DispId(6), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(6), MethodImpl(MethodImplOptions.InternalCall)] set; }
    }
    
    /// <summary>
    ///
    ///                   The StructuringElement provides properties and methods to manage one user element.
    ///    </summary>
    [Guid("B5A2BCDF-FED6-11D1-9A33-00A024D24BF2")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class StructuringElementClass : IStructuringElement, StructuringElement {
        
        /// <summary>
        /// Setter half of the Data property of a structuring element. It shares dispatch id 9 with
        /// the getter below, so the two must keep the same id to stay one indexed property for
        /// late-bound callers. The stored value is the last argument and is a double, even though
        /// the owning collection's Add takes a data type.
        /// </summary>
        [DispId(9)]
        [TypeLibFunc(TypeLibFuncFlags.FBindable)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Data([In()] int X, [In()] int Y, [In()] double retval);

        /// <summary>
        /// Getter half of the Data property, paired with the setter above on dispatch id 9. It
        /// returns the element value at zero-based X and Y as a double.
        /// </summary>
        [DispId(9)]
        [TypeLibFunc(TypeLibFuncFlags.FBindable)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern double Data([In()] int X, [In()] int Y);

        // Extracts a copy of the StructuringElement's data contained in the structuring element.
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Get(
                        [In(), Out()]
                        [MarshalAs(UnmanagedType.Struct)]
                        ref object UserArray);

        // Sets the StructuringElement object's data contained in the structuring element.
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Put(
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object UserArray);

        // Saves the StructuringElement object's attributes and data to the specified text file.
        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save(
                        [In()]
                        [MarshalAs(UnmanagedType.BStr)]
                        string FileName);
    }
    
    /// <summary>
    /// The StructuringElements object defines a collection of StructuringElements.
    ///                  Several image processing operations, such as dilation/erosion (Dilate, Erode),
    ///                  use these StructuringElements.
    ///                  <P>One StructuringElements object is initialized by default by its parent object.</P>
    ///                  <P>A User StructuringElement object is a one-dimensional or two-dimensional array
    ///                  of arbitrary values. The user structuring element specifies the values or weights
    ///                  to be used to perform operations such as erosion/dilation.
    ///                  </P>
    ///                  A StructuringElement object is composed of:
    ///                  <br><ul>
    ///                  <br>- The Structuring element values, or values
    ///                  <br>- The size of the image in the X direction of the structuring element
    ///                  <br>- The size of the image in the Y direction of the structuring element
    ///                  <br>- The center of the image in the X direction
    ///                  <br>- The center of the image in the Y direction
    ///                  </ul><br>
    ///                  <P>
    ///                  For operations that must cycle through the structuring element indices, such as dilation/erosion,
    ///                  indexing starts at the origin (top left corner in a 2D image) of the image and ends at the
    ///                  destination image's bottom right corner, following an arrival reference, left to right, then top to
    ///                  bottom (top to bottom, left to right for an image buffer rotated 90 degree).
    ///                  </P>
    ///                  <P>
    ///                  The value used as a multiplication factor when computing the result of an operation that requires
    ///                  a structuring element, is the structuring element value at the location indexed by the destination
    ///                  pixel. The following structuring element, for example, applies most of its coefficient to the last
    ///                  source pixel of a left-to-right and top-to-bottom operation. As opposed to the
    ///                  structuring element values themselves, which are based on coordinates centered in the
    ///                  middle of a structuring element, pixel indexing in a structuring element is always
    ///                  zero based lower bound, separated by a comma.
    ///                  </P>
    ///                  <P>
    ///                  Example:
    ///                  </P>
    ///                  <PRE>Myoperation (Src, Dst, MyStructuringElement)
    ///                  <br>Destination  = Source(destination_index_x-1, destination_index_y-1) * MyStructuringElement (0,0) + 
    ///                                 Source(destination_index_x  , destination_index_y-1) * MyStructuringElement (1,0) + 
    ///                                 Source(destination_index_x+1, destination_index_y-1) * MyStructuringElement (2,0) +
    ///                                 Source(destination_index_x-1, destination_index_y  ) * MyStructuringElement (0,1) + 
    ///                                 Source(destination_index_x  , destination_index_y  ) * MyStructuringElement (1,1) +
    ///                                 Source(destination_index_x+1, destination_index_y  ) * MyStructuringElement (2,1) +
    ///                                 Source(destination_index_x-1, destination_index_y+1) * MyStructuringElement (0,2) +
    ///                                 Source(destination_index_x  , destination_index_y+1) * MyStructuringElement (1,2) +
    ///                                 Source(destination_index_x+1, destination_index_y+1) * MyStructuringElement (2,2);</PRE>
    ///                  <P>
    ///                  The serialization process for User StructuringElements consists of saving the
    ///                  StructuringElement attributes and the StructuringElement values to a text file.
    ///                  </P>
    ///                  <P>
    ///                  You should never create the StructuringElements object directly. Always use the
    ///                  Add method provided by the MappingTool object to create StructuringElement objects and add
    ///                  them to a StructuringElements collection.
    ///                  </P>
    ///                  <para>
    ///                  To create StructuringElement objects:</para>
    ///                  <PRE>Dim <I>MyStrucutringElements</I> As <I>MappingTool</I>.<I>StructuringElements</I>, <I>MyStrucutringElement</I> As <I>MappingTool</I>.<I>StructuringElement</I>, <I>MyIndex</I> As Long
    ///                  Set <I>MyStrucutringElements</I> = <I>MyMappingTool</I>.<I>StructuringElements</I>
    ///                  <br>MyIndex = <I>MyStrucutringElements</I>.<I>Add</I>(DataType, SizeX, SizeY)
    ///                  <br>Set <I>MyStrucutringElement</I> = <I>MyStrucutringElements</I>.<I>Item</I>(MyIndex)
    ///                  </PRE>
    ///                  <para>
    ///                  To create predefined StructuringElement collection: </para>
    ///                  <PRE>Dim <I>MyStrucutringElements</I> As <I>MappingTool</I>.<I>StructuringElements</I>
    ///                  <br>Set <I>MyStrucutringElements</I> = <I>MyMappingTool</I>.<I>StructuringElements</I>
    ///                  <br>MyStrucutringElements.<I>Load</I> MyStrucutringElementFileName
    ///                  </PRE>
    ///    </summary>
    [Guid("B5A2BCDC-FED6-11D1-9A33-00A024D24BF2")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("Item")]
    [ComImport()]
    public class StructuringElementsClass : IStructuringElements, StructuringElements, IEnumerable {
        
        /// <summary>
        /// Dispatch id 0 makes this the default member, matching DefaultMember("Item"), so
        /// MyStructuringElements(MyIndex) in a COM client calls it. Valid indices are the int
        /// values returned by Add or Load. The result is a live interface to the stored element,
        /// not a detached copy.
        /// </summary>
        [DispId(0)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern StructuringElement Item([In()] int Index);

        // Creates an new StructuringElement and adds it to the StructuringElement collection.
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int Add([In()] ImpDataTypeConstants DataType = ImpDataTypeConstants.impSigned, [In()] int SizeX = 3, [In()] int SizeY = 3);

        // Removes the specified StructuringElement from the StructuringElement collection.
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Remove([In()] int Index);

        // Imports a scalar image and adds it as new StructuringElement to the StructuringElement collection.
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int Load(
                        [In()]
                        [MarshalAs(UnmanagedType.BStr)]
                        string FileName);

        // Returns an enumerator that iterates through the StructuringElements inside the MappingTool object.
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// The WarpLUT object defines a lookup table that
    ///                should be used when we want to create the image using the MIL function MimWarp
    ///                and the Warp's method Process. 
    ///                <P>
    ///                You should
    ///                never create the WarpLUT object directly. Always use the CreateWarpLUT
    ///                method provided by the MappingTool object to create the WarpLUT. Once the
    ///                WarpLUT is created, you must use the methods, properties and events it
    ///                provides to manipulate it.
    ///                </P>
    ///                <PRE>
    ///                <br>
    ///                <br>Set MyWarpLUT = <I>MyMappingTool</I>.<I>CreateWarpLUT</I>
    ///                <br>
    ///                </PRE>
    ///    </summary>
    [Guid("42AF3912-7359-11D2-BF5D-00A024D24992")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class WarpLUTClass : IWarpLUT, WarpLUT {
        
        /// <summary>
        /// Setter for the X lookup component, sharing dispatch id 6 with the getter below so late
        /// binding treats them as one indexed property. The value is an int, unlike the double
        /// values of Matrix and StructuringElement, and comes after the X and Y indices. The name
        /// is used with a lowercase x, unlike DataY, and the spelling is part of the COM surface.
        /// </summary>
        [DispId(6)]
        [TypeLibFunc(TypeLibFuncFlags.FBindable)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Datax([In()] int X, [In()] int Y, [In()] int retval);

        /// <summary>
        /// Getter for the X lookup component at (X, Y), on the same dispatch id 6 as the setter
        /// above. It returns an int entry of the table that Get and Put copy as UserArrayX.
        /// </summary>
        [DispId(6)]
        [TypeLibFunc(TypeLibFuncFlags.FBindable)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int Datax([In()] int X, [In()] int Y);

        /// <summary>
        /// Setter for the Y lookup component, paired with the getter below on dispatch id 7, which
        /// differs from Datax's id 6, so the two components are separate properties. The int value
        /// is the last argument.
        /// </summary>
        [DispId(7)]
        [TypeLibFunc(TypeLibFuncFlags.FBindable)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DataY([In()] int X, [In()] int Y, [In()] int retval);

        /// <summary>
        /// Getter for the Y lookup component at (X, Y) on dispatch id 7. It reads the same table
        /// that Get returns in UserArrayY and Put fills from UserArrayY.
        /// </summary>
        [DispId(7)]
        [TypeLibFunc(TypeLibFuncFlags.FBindable)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int DataY([In()] int X, [In()] int Y);

        // Extracts a copy of the LUTs in specified WarpLUT.
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Get(
                        [In(), Out()]
                        [MarshalAs(UnmanagedType.Struct)]
                        ref object UserArrayX, 
                        [In(), Out()]
                        [MarshalAs(UnmanagedType.Struct)]
                        ref object UserArrayY, 
                        [In()]
                        ImpFormatConstants Format = ImpFormatConstants.impPlanar, 
                        [In()]
                        ImpBandConstants Band = ImpBandConstants.impAllBands);

        // Sets the LUTs in the specified WarpLUT.
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Put(
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object UserArrayX, 
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object UserArrayY);

        // Allows the user to retrieve the MIL identifier of the specified WarpLUT component.
        [DispId(10)]
        [TypeLibFunc(TypeLibFuncFlags.FBindable)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int MilID([In()] int WhichLUT);

        // Loads X and Y component of specified WarpLUT from a file.
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load(
                        [In()]
                        [MarshalAs(UnmanagedType.BStr)]
                        string DataXFileName, 
                        [In()]
                        [MarshalAs(UnmanagedType.BStr)]
                        string DataYFileName);

        // Serializes a WarpLUT in a file.
        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save(
                        [In()]
                        [MarshalAs(UnmanagedType.BStr)]
                        string DataXFileName, 
                        [In()]
                        [MarshalAs(UnmanagedType.BStr)]
                        string DataYFileName);

        [DispId(1)]
        public virtual extern int SizeX { [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(2)]
        public virtual extern int SizeY { [DispId(2), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(2), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(3)]
        public virtual extern int DataDepth { [DispId(3), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(3), MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(4)]
        public virtual extern int NumberOfFractionalBits { [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] set; }
    }
    
    /// <summary>
    ///
    ///                The WarpParameters object defines a selection of parameters for geometric
    ///                transformation. 
    ///                <P>
    ///                You should never create the WarpParameters object directly. Always use
    ///                the CreateWarpParameters method provided by the MappingTool object to create
    ///                the WarpParameters object. Once the WarpParameters object is created, you must
    ///                use the methods, properties and events it provides to manipulate it.
    ///                </P>
    ///                <PRE>
    ///                <br>Set MyWarpParameters = <I>MyMappingTool</I>.<I>CreateWarpParameters(WarpType)</I>
    ///                <br>
    ///                </PRE>
    ///    </summary>
    [Guid("BDB98F39-2D6F-11D2-9A42-00A024D24BF2")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class WarpParametersClass : IWarpParameters, WarpParameters {
        
        // Combine the current coefficient table with a coefficient table corresponding to a rotation of the specified amount.
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RotateCoefficients([In()] double Angle);

        // Resets the coefficient table to its identity (no transformation) state.
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ResetCoefficients();

        // Combine the current coefficient table with a coefficient table corresponding to a scaling of the specified amount.
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ScaleCoefficients([In()] double ScaleFactorX, [In()] double ScaleFactorY);

        // Combine the current coefficient table with a coefficient table corresponding to a shearing of the specified amount.
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ShearCoefficients([In()] double ShearingFactorX, [In()] double ShearingFactorY);

        // Combine the current coefficient table with a coefficient table corresponding to a translation of the specified amount.
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void TranslateCoefficients([In()] double DisplacementX, [In()] double DisplacementY);

        // Custom mapping transformation, setting the coefficient table to a projective transform that maps a quadrilateral to a rectangle.
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void MapQuadrilateralToRectangle();

        // Custom mapping transformation, setting the coefficient table to a projective transform that maps a rectangle to a quadrilateral.
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void MapRectangleToQuadrilateral();

        // Generates the lookup table based upon the current coefficient table.
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GenerateLUT();

        /// <summary>
        /// Setter half of the Coefficients property. It shares dispatch id 12 with the getter below
        /// and takes the new value last, after X and Y. The value is a float, so a double such as
        /// 0.1 is narrowed to single precision when stored. Rotate, Scale, Shear, Translate,
        /// ResetCoefficients and the quadrilateral mappings all rewrite this same table, and
        /// GenerateLUT reads it, so set entries before GenerateLUT is called.
        /// </summary>
        [DispId(12)]
        [TypeLibFunc(TypeLibFuncFlags.FBindable)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Coefficients([In()] int X, [In()] int Y, [In()] float retval);

        // WarpParameters coefficients retrieval method.
        [DispId(12)]
        [TypeLibFunc(TypeLibFuncFlags.FBindable)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern float Coefficients([In()] int X, [In()] int Y);

        [DispId(1)]
        public virtual extern WarpQuadrilateral Quadrilateral { [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(2)]
        public virtual extern WarpRectangle Rectangle { [DispId(2), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(3)]
        public virtual extern WarpLUT WarpLUT { [DispId(3), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }
}
