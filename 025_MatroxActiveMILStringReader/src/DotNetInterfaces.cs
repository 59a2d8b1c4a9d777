namespace Matrox.ActiveMIL.StringReader
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Reflection;


    #region Interface IStringReaderStringModel

    /// <summary>
    /// IStringReaderStringModel Interface
    /// </summary>
    [Guid("A34D7C30-1E12-11D9-A9DF-000E7F6DB861")]
    [TypeLibType(TypeLibTypeFlags.FDual |TypeLibTypeFlags.FDispatchable )]
    [ComImport()]
    public interface IStringReaderStringModel
    {
        #region Methods

        /// <summary>
        /// Inquire Method
        /// </summary>
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([MarshalAs(UnmanagedType.I4), In]StrStringModelInquireAndControlConstants ParamToInquire);

        /// <summary>
        /// Control Method
        /// </summary>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Control([MarshalAs(UnmanagedType.I4), In]StrStringModelInquireAndControlConstants ControlType, [MarshalAs(UnmanagedType.Struct), In]object ControlValue);
        #endregion
    }

    #endregion Interface IStringReaderStringModel

    #region Interface IStringReaderStringModelConstraints

    /// <summary>
    /// IStringReaderStringModelConstraints Interface
    /// </summary>
    [Guid("A34D7C38-1E12-11D9-A9DF-000E7F6DB861")]
    [TypeLibType(TypeLibTypeFlags.FDual |TypeLibTypeFlags.FDispatchable )]
    [DefaultMember("Item")]
    [ComImport()]
    public interface IStringReaderStringModelConstraints : IEnumerable
    {
        #region Methods

        /// <summary>
        /// _NewEnum Method
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
        new IEnumerator GetEnumerator();

        /// <summary>
        /// Item Method
        /// </summary>
        [DispId(0)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderStringModelConstraint Item([MarshalAs(UnmanagedType.I4), In]int Index);

        /// <summary>
        /// Add Method
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.I4)]
        int Add([MarshalAs(UnmanagedType.I4), In]int CharacterPosition);

        /// <summary>
        /// Remove Method
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([MarshalAs(UnmanagedType.I4), In]int Index);
        #endregion
    }

    #endregion Interface IStringReaderStringModelConstraints

    #region Interface IStringReaderStringModels

    /// <summary>
    /// IStringReaderStringModels Interface
    /// </summary>
    [Guid("A34D7C2E-1E12-11D9-A9DF-000E7F6DB861")]
    [TypeLibType(TypeLibTypeFlags.FDual |TypeLibTypeFlags.FDispatchable )]
    [DefaultMember("Item")]
    [ComImport()]
    public interface IStringReaderStringModels : IEnumerable
    {
        #region Methods

        /// <summary>
        /// _NewEnum Method
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
        new IEnumerator GetEnumerator();

        /// <summary>
        /// Item Method
        /// </summary>
        [DispId(0)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderStringModel Item([MarshalAs(UnmanagedType.I4), In]int Index);

        /// <summary>
        /// Add Method
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.I4)]
        int Add([MarshalAs(UnmanagedType.I4), In]StrStringModelTypeConstants StringModelType);

        /// <summary>
        /// Remove Method
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([MarshalAs(UnmanagedType.I4), In]int Index);

        /// <summary>
        /// ItemAtLabel Method
        /// </summary>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderStringModel ItemAtLabel([MarshalAs(UnmanagedType.I4), In]int UserLabel);

        /// <summary>
        /// RemoveItemAtLabel Method
        /// </summary>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveItemAtLabel([MarshalAs(UnmanagedType.I4), In]int UserLabel);
        #endregion
    }

    #endregion Interface IStringReaderStringModels
}
