/*
 * Declares COM interop bindings for a set of registration objects: a single result, a results
 * collection, an element collection, an element target and warp parameters. Each object has three
 * parts that share one GUID. An I-prefixed interface holds the members, keyed by dispatch id. An
 * empty interface carries a CoClass attribute so C# code can write new on it. A ComImport class
 * has extern members that the runtime forwards to the native object. The collections expose Item
 * at dispatch id 0 and an enumerator at id -4, which lets indexing and foreach work on them.
 */
using System;
using System.Reflection;
using System.Runtime.InteropServices;

namespace Matrox.ActiveMIL.Registration
{
  /// <summary>
  /// Because of the CoClass attribute, new RegistrationResult() compiles to creation of a
  /// RegistrationResultClass COM object, and the result is typed as this interface.
  /// </summary>
  [Guid("5FC43151-560E-11DA-9BC5-00123F70602D")]
  [ComImport]
  [DefaultMember("Item")]
  [TypeLibType(TypeLibTypeFlags.FDispatchable)]
  [CoClass(typeof(RegistrationResultClass))]
  public interface RegistrationResult : IRegistrationResult
  {
  }

  /// <summary>
  /// For a ComImport interface the runtime calls members by their declaration position, so
  /// reordering or inserting members here changes which native method each call reaches.
  /// </summary>
  [Guid("5FC43151-560E-11DA-9BC5-00123F70602D")]
  [ComImport]
  [DefaultMember("Item")]
  [TypeLibType(TypeLibTypeFlags.FDispatchable)]
  public interface IRegistrationResult
  {
    /// <summary>
    /// Reads one float entry of the reverse transform, addressed by the X and Y indices. There is
    /// no setter here, so the entries can only be read.
    /// </summary>
    [DispId(2)]
    [TypeLibFunc(TypeLibFuncFlags.FBindable)]
    float ReverseTransformationMatrix(int X, int Y);

    /// <summary>
    /// Reads one float entry of the forward transform, using the same X, Y addressing as
    /// ReverseTransformationMatrix.
    /// </summary>
    [DispId(6)]
    [TypeLibFunc(TypeLibFuncFlags.FBindable)]
    float TransformationMatrix(int X, int Y);

    /// <summary>
    /// The target is passed as IDispatch, so any automation object is accepted at compile time. The
    /// default operation applies only when calling through this interface type, not through
    /// RegistrationResultClass.
    /// </summary>
    [DispId(15)]
    void Draw([MarshalAs(UnmanagedType.IDispatch), In] object ImageOrGraphicContext, [In] RegDrawResultOperationConstants Operation = RegDrawResultOperationConstants.regDrawResultOperationDrawNone);
  }

  /// <summary>
  /// Gives new RegistrationElementTarget() creation through RegistrationElementTargetClass.
  /// </summary>
  [Guid("5FC43145-560E-11DA-9BC5-00123F70602D")]
  [ComImport]
  [DefaultMember("Item")]
  [TypeLibType(TypeLibTypeFlags.FDispatchable)]
  [CoClass(typeof(RegistrationElementTargetClass))]
  public interface RegistrationElementTarget : IRegistrationElementTarget
  {
  }

  [Guid("5FC43145-560E-11DA-9BC5-00123F70602D")]
  [ComImport]
  [DefaultMember("Item")]
  [TypeLibType(TypeLibTypeFlags.FDispatchable)]
  public interface IRegistrationElementTarget
  {
    /// <summary>
    /// The bool marshals as a COM VARIANT_BOOL. If TargetElementIndex is omitted, the fixed default
    /// 268435456 is passed rather than SourceElementIndex.
    /// </summary>
    [DispId(4)]
    void Copy([MarshalAs(UnmanagedType.IDispatch), In] object SourceRegistrationControlOrResults, [In] bool CopyCoordinateSystem, [In] int SourceElementIndex, [In] int TargetElementIndex = 268435456);
  }

  /// <summary>
  /// Gives new RegistrationElementTargetWarpParameters() creation through
  /// RegistrationElementTargetWarpParametersClass.
  /// </summary>
  [Guid("5FC4314B-560E-11DA-9BC5-00123F70602D")]
  [ComImport]
  [DefaultMember("Item")]
  [TypeLibType(TypeLibTypeFlags.FDispatchable)]
  [CoClass(typeof(RegistrationElementTargetWarpParametersClass))]
  public interface RegistrationElementTargetWarpParameters : IRegistrationElementTargetWarpParameters
  {
  }

  /// <summary>
  /// The coefficients are read and written one at a time through an X, Y index pair. The Reset,
  /// Rotate, Scale, Shear and Translate calls change them on the native side, so cached reads go
  /// stale after any of those calls.
  /// </summary>
  [Guid("5FC4314B-560E-11DA-9BC5-00123F70602D")]
  [ComImport]
  [DefaultMember("Item")]
  [TypeLibType(TypeLibTypeFlags.FDispatchable)]
  public interface IRegistrationElementTargetWarpParameters
  {
    /// <summary>
    /// This overload and the next share dispatch id 1 and act as the get and set halves of one
    /// indexed property. Overload choice depends only on whether newValue is supplied.
    /// </summary>
    [DispId(1)]
    float Coefficients([In] int X, [In] int Y);

    /// <summary>
    /// Writes the coefficient at X, Y. Its DispId must stay equal to the getter's so that
    /// late-bound callers see a single property.
    /// </summary>
    [DispId(1)]
    [TypeLibFunc(TypeLibFuncFlags.FBindable)]
    void Coefficients([In] int X, [In] int Y, [In] float newValue);

    [DispId(4)]
    void ResetCoefficients();

    /// <summary>
    /// Angle is passed through as a double with no conversion on the managed side.
    /// </summary>
    [DispId(5)]
    void RotateCoefficients([In] double Angle);

    [DispId(6)]
    void ScaleCoefficients([In] double ScaleFactorX, [In] double ScaleFactorY);

    [DispId(7)]
    void ShearCoefficients([In] double ShearingFactorX, [In] double ShearingFactorY);

    [DispId(8)]
    void TranslateCoefficients([In] double DisplacementX, [In] double DisplacementY);
  }

  /// <summary>
  /// Gives new RegistrationElements() creation through RegistrationElementsClass.
  /// </summary>
  [Guid("5FC43141-560E-11DA-9BC5-00123F70602D")]
  [ComImport]
  [DefaultMember("Item")]
  [TypeLibType(TypeLibTypeFlags.FDispatchable)]
  [CoClass(typeof(RegistrationElementsClass))]
  public interface RegistrationElements : IRegistrationElements
  {
  }

  /// <summary>
  /// Deriving from IEnumerable and declaring GetEnumerator at id -4 lets foreach walk the native
  /// collection.
  /// </summary>
  [Guid("5FC43141-560E-11DA-9BC5-00123F70602D")]
  [ComImport]
  [DefaultMember("Item")]
  [TypeLibType(TypeLibTypeFlags.FDispatchable)]
  public interface IRegistrationElements : System.Collections.IEnumerable
  {
    /// <summary>
    /// The new modifier hides IEnumerable.GetEnumerator. The custom marshaler wraps the native
    /// enumerator, which is returned for DISPID_NEWENUM, as a managed IEnumerator, so each item it
    /// yields arrives as an object.
    /// </summary>
    [DispId(-4)]
    [TypeLibFunc(TypeLibFuncFlags.FHidden)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    new System.Collections.IEnumerator GetEnumerator();

    /// <summary>
    /// Dispatch id 0 together with DefaultMember("Item") makes Item the default member that
    /// late-bound indexing uses.
    /// </summary>
    [DispId(0)]
    [return: MarshalAs(UnmanagedType.Interface)]
    RegistrationElement Item([In] int Index);

    /// <summary>
    /// Adds one element. The returned int comes straight from the native call.
    /// </summary>
    [DispId(2)]
    int Add();

    [DispId(3)]
    void AddMultiple([In] int NumberOfElements);

    /// <summary>
    /// ControlValue is marshalled as a VARIANT, so its runtime type must be one that VARIANT can
    /// hold. Inquire reads values back with the same constant.
    /// </summary>
    [DispId(4)]
    void Control([In] RegInquireAndControlConstants ControlType, [MarshalAs(UnmanagedType.Struct), In] object ControlValue);

    /// <summary>
    /// The VARIANT result is unboxed into object, and the caller casts it to the type expected for
    /// ParamToInquire.
    /// </summary>
    [DispId(5)]
    [return: MarshalAs(UnmanagedType.Struct)]
    object Inquire([In] RegInquireAndControlConstants ParamToInquire);

    [DispId(6)]
    void Remove([In] int Index);
  }

  [Guid("5FC4313B-560E-11DA-9BC5-00123F70602D")]
  [ComImport]
  [DefaultMember("Item")]
  [TypeLibType(TypeLibTypeFlags.FDispatchable)]
  [CoClass(typeof(RegistrationResultsClass))]
  public interface RegistrationResults : IRegistrationResults
  {
  }

  /// <summary>
  /// The members mirror the element collection's indexing, enumeration and Control/Inquire pair.
  /// They add drawing, bulk Get, and file or stream persistence.
  /// </summary>
  [Guid("5FC4313B-560E-11DA-9BC5-00123F70602D")]
  [ComImport]
  [DefaultMember("Item")]
  [TypeLibType(TypeLibTypeFlags.FDispatchable)]
  public interface IRegistrationResults : System.Collections.IEnumerable
  {
    /// <summary>
    /// This has the same enumerator bridge as IRegistrationElements.GetEnumerator, and the items it
    /// yields are result objects.
    /// </summary>
    [DispId(-4)]
    [TypeLibFunc(TypeLibFuncFlags.FHidden)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    new System.Collections.IEnumerator GetEnumerator();

    /// <summary>
    /// Returns the result at Index as the RegistrationResult interface, not as an IDispatch.
    /// </summary>
    [DispId(0)]
    [return: MarshalAs(UnmanagedType.Interface)]
    RegistrationResult Item([In] int Index);

    /// <summary>
    /// Draws the results with its own operation enum. The default draw-none constant is supplied
    /// only through this interface type.
    /// </summary>
    [DispId(7)]
    void Draw([MarshalAs(UnmanagedType.IDispatch), In] object ImageOrGraphicContext, [In] RegDrawResultsOperationConstants Operation = RegDrawResultsOperationConstants.regDrawResultsOperationDrawNone);

    /// <summary>
    /// UserArray is an in/out VARIANT. The caller passes a variable, and the native side puts the
    /// data for ResultType into it, so the value after the call is what counts.
    /// </summary>
    [DispId(8)]
    void Get([In] RegResultTypeConstants ResultType, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArray);

    /// <summary>
    /// The BStr marshalling passes FileName as a COM string.
    /// </summary>
    [DispId(9)]
    void Load([MarshalAs(UnmanagedType.BStr), In] string FileName);

    [DispId(10)]
    void Save([MarshalAs(UnmanagedType.BStr), In] string FileName);

    /// <summary>
    /// The single in/out VARIANT holds either a byte array or a file name. StreamType picks which
    /// one, and by default it is the array form.
    /// </summary>
    [DispId(11)]
    void LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] RegStreamTypeConstants StreamType = RegStreamTypeConstants.regStreamToFromArray);

    /// <summary>
    /// This is the save counterpart of LoadStream and adds a Version argument that defaults to -1.
    /// The ref parameter lets the native side hand back the filled array.
    /// </summary>
    [DispId(12)]
    void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] RegStreamTypeConstants StreamType = RegStreamTypeConstants.regStreamToFromArray, [In] double Version = -1);

    /// <summary>
    /// Takes the same Version argument and default as SaveStream.
    /// </summary>
    [DispId(13)]
    [TypeLibFunc(TypeLibFuncFlags.FBindable)]
    int StreamSize([In] double Version = -1);

    /// <summary>
    /// Unlike the element collection, ControlValue here is marked Optional. A C# caller may
    /// therefore omit it, and Type.Missing is then passed in its place.
    /// </summary>
    [DispId(14)]
    void Control([In] RegInquireAndControlConstants ControlType, [MarshalAs(UnmanagedType.Struct), In, Optional] object ControlValue);

    [DispId(15)]
    [return: MarshalAs(UnmanagedType.Struct)]
    object Inquire([In] RegInquireAndControlConstants ParamToInquire);
  }

  /// <summary>
  /// Groups the registration error codes into one numeric range.
  /// </summary>
  public enum RegistrationErrorConstants
  {
    /// <summary>
    /// This marker opens the range. The real codes follow it, numbered one apart from 1001 to 1009.
    /// </summary>
    _errBeginningOfRegistrationErrorCodes = 1000,
    errAddElements = 1001,
    errInvalidConvertCoordinateArray = 1002,
    errInvalidConvertCoordinateArraySize = 1003,
    errConvertCoordinateArrayEmpty = 1004,
    errCopyInvalidCoordinateSystemParameter = 1005,
    errCopyInvalidControlOrResult = 1006,
    errControlOrResultsNotAllocated = 1007,
    errCopyInvalidSourceElementIndex = 1008,
    errCopyInvalidTargetElementIndex = 1009,
  }

  /// <summary>
  /// ClassInterfaceType.None means no class interface is generated, so callers reach the members
  /// through IRegistrationResults. The extern methods have no bodies because the runtime routes
  /// them to the COM object.
  /// </summary>
  [Guid("5FC4313B-560E-11DA-9BC5-00123F70602D")]
  [ComImport]
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [DefaultMember("Item")]
  public class RegistrationResultsClass : IRegistrationResults, RegistrationResults, System.Collections.IEnumerable
  {
    [DispId(-4)]
    [TypeLibFunc(TypeLibFuncFlags.FHidden)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    public virtual extern System.Collections.IEnumerator GetEnumerator();

    [DispId(0)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern RegistrationResult Item([In] int Index);

    /// <summary>
    /// Unlike the interface, this class declares no default parameter values. Calls made through
    /// the class type must therefore pass Operation, and the same holds for LoadStream, SaveStream
    /// and StreamSize.
    /// </summary>
    [DispId(7)]
    public virtual extern void Draw([MarshalAs(UnmanagedType.IDispatch), In] object ImageOrGraphicContext, [In] RegDrawResultsOperationConstants Operation);

    [DispId(8)]
    public virtual extern void Get([In] RegResultTypeConstants ResultType, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArray);

    [DispId(9)]
    public virtual extern void Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);

    [DispId(10)]
    public virtual extern void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);

    [DispId(11)]
    public virtual extern void LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] RegStreamTypeConstants StreamType);

    [DispId(12)]
    public virtual extern void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] RegStreamTypeConstants StreamType, [In] double Version);

    [DispId(13)]
    [TypeLibFunc(TypeLibFuncFlags.FBindable)]
    public virtual extern int StreamSize([In] double Version);

    [DispId(14)]
    public virtual extern void Control([In] RegInquireAndControlConstants ControlType, [MarshalAs(UnmanagedType.Struct), In] object ControlValue);

    [DispId(15)]
    [return: MarshalAs(UnmanagedType.Struct)]
    public virtual extern object Inquire([In] RegInquireAndControlConstants ParamToInquire);
  }

  /// <summary>
  /// This is the creatable class behind RegistrationResult, and its members bind to the same
  /// dispatch ids as IRegistrationResult.
  /// </summary>
  [Guid("5FC43151-560E-11DA-9BC5-00123F70602D")]
  [ComImport]
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  public class RegistrationResultClass : IRegistrationResult, RegistrationResult
  {
    [DispId(2)]
    [TypeLibFunc(TypeLibFuncFlags.FBindable)]
    public virtual extern float ReverseTransformationMatrix([In] int X, [In] int Y);

    [DispId(6)]
    [TypeLibFunc(TypeLibFuncFlags.FBindable)]
    public virtual extern float TransformationMatrix([In] int X, [In] int Y);

    [DispId(15)]
    public virtual extern void Draw([MarshalAs(UnmanagedType.IDispatch), In] object ImageOrGraphicContext, [In] RegDrawResultOperationConstants Operation);
  }

  /// <summary>
  /// This is the creatable class behind RegistrationElements. It repeats the enumerator marshaler
  /// so that foreach works on a class-typed reference too.
  /// </summary>
  [Guid("5FC43141-560E-11DA-9BC5-00123F70602D")]
  [ComImport]
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [DefaultMember("Item")]
  public class RegistrationElementsClass : IRegistrationElements, RegistrationElements, System.Collections.IEnumerable
  {
    [DispId(-4)]
    [TypeLibFunc(TypeLibFuncFlags.FHidden)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    public virtual extern System.Collections.IEnumerator GetEnumerator();

    [DispId(0)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern RegistrationElement Item([In] int Index);

    [DispId(2)]
    public virtual extern int Add();

    [DispId(3)]
    public virtual extern void AddMultiple([In] int NumberOfElements);

    [DispId(4)]
    public virtual extern void Control([In] RegInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);

    [DispId(5)]
    [return: MarshalAs(UnmanagedType.Struct)]
    public virtual extern object Inquire([In] RegInquireAndControlConstants ParamToInquire);

    [DispId(6)]
    public virtual extern void Remove([In] int Index);
  }

  /// <summary>
  /// This is the creatable class behind the warp parameters, and it keeps the shared dispatch id 1
  /// for the coefficient getter and setter.
  /// </summary>
  [Guid("5FC4314B-560E-11DA-9BC5-00123F70602D")]
  [ComImport]
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  public class RegistrationElementTargetWarpParametersClass : IRegistrationElementTargetWarpParameters, RegistrationElementTargetWarpParameters
  {
    /// <summary>
    /// The getter is marked FBindable here, while its interface counterpart is not. Either way the
    /// id is 1.
    /// </summary>
    [DispId(1)]
    [TypeLibFunc(TypeLibFuncFlags.FBindable)]
    public virtual extern float Coefficients([In] int X, [In] int Y);

    [DispId(1)]
    [TypeLibFunc(TypeLibFuncFlags.FBindable)]
    public virtual extern void Coefficients([In] int X, [In] int Y, [In] float newValue);

    [DispId(4)]
    public virtual extern void ResetCoefficients();

    [DispId(5)]
    public virtual extern void RotateCoefficients([In] double Angle);

    [DispId(6)]
    public virtual extern void ScaleCoefficients([In] double ScaleFactorX, [In] double ScaleFactorY);

    [DispId(7)]
    public virtual extern void ShearCoefficients([In] double ShearingFactorX, [In] double ShearingFactorY);

    [DispId(8)]
    public virtual extern void TranslateCoefficients([In] double DisplacementX, [In] double DisplacementY);
  }

  /// <summary>
  /// This is the creatable class behind RegistrationElementTarget.
  /// </summary>
  [Guid("5FC43145-560E-11DA-9BC5-00123F70602D")]
  [ComImport]
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  public class RegistrationElementTargetClass : IRegistrationElementTarget, RegistrationElementTarget
  {
    /// <summary>
    /// This is the only class method that keeps a default argument, so TargetElementIndex can be
    /// omitted even through the class type.
    /// </summary>
    [DispId(4)]
    public virtual extern void Copy([MarshalAs(UnmanagedType.IDispatch), In] object SourceRegistrationControlOrResults, [In] bool CopyCoordinateSystem, [In] int SourceElementIndex, [In] int TargetElementIndex = 268435456);
  }
}
