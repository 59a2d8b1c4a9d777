#pragma warning disable 1591

namespace Matrox.ActiveMIL.BlobAnalysis
{
    using System;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Security;
    
    
    #region IBlobAnalysisEvents_SinkHelper Class
    /// <summary>
    /// IBlobAnalysisEvents_SinkHelper
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1063:ImplementIDisposableCorrectly", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1405:ComVisibleTypeBaseTypesShouldBeComVisible", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1409:ComVisibleTypesShouldBeCreatable", Justification="Machine generated.")]
    public sealed class IBlobAnalysisEvents_SinkHelper : IBlobAnalysisEvents
    {
        /// <summary>
        /// m_ResultsModifiedDelegate
        /// </summary>
        public IBlobAnalysisEvents_ResultsModifiedEventHandler m_ResultsModifiedDelegate;
        /// <summary>
        /// m_dwCookie
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Internal, so only code in this assembly can create a sink. A new sink starts with no
        /// handler and a cookie of 0, and ResultsModified does nothing until
        /// m_ResultsModifiedDelegate is set.
        /// </summary>
        internal IBlobAnalysisEvents_SinkHelper()
        {
            // Nothing in this class reads the cookie. 0 is its starting value, and any other value
            // must be written by code outside the class through the public field.
            m_dwCookie = 0;
            // Null means no listener. ResultsModified checks for null before calling, so a sink
            // whose delegate was never set quietly ignores the event.
            m_ResultsModifiedDelegate = null;
        }
        
        /// <summary>
        /// ResultsModified
        /// </summary>
        public void ResultsModified()
        {
            // Event support
            if ((m_ResultsModifiedDelegate != null))
            {
                // A multicast delegate calls every attached handler in the order they were
                // combined. An exception thrown by a handler is not caught here, so it leaves
                // ResultsModified unhandled.
                m_ResultsModifiedDelegate();
                // Returning here and falling off the end after the if block behave the same way.
                // The method never reports to its caller whether any handler ran.
                return;
            }
        }
    }
    #endregion
    
    #region BlobAdditionalFilterConstants Enum
    /// <summary>
    /// MBlobAdditionalFilterValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobAdditionalFilterConstants
    {
        /// <summary>
        /// Value 1 equals mLabelValue in BlobOldConstants. As a plain int it also equals many
        /// unrelated members of other enums here, so only the enum type, not the number, says what
        /// it means.
        /// </summary>
        blobLabelValue = 1,
        /// <summary>
        /// -1 is the only negative member here and the same number as mIndex and mTrue in
        /// BlobOldConstants. Cast to uint it becomes 4294967295, so code that handles these values
        /// as unsigned must keep the sign.
        /// </summary>
        blobIndex = -1,
    }
    #endregion
    
    #region BlobAllConstants Enum
    /// <summary>
    /// MBlobAll
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobAllConstants
    {
        /// <summary>
        /// 1073741824 is 2 to the 30th, bit 30 set alone. The same number appears as blobAllBlobs
        /// in BlobCriterionConstants and mAllBlobs in BlobOldConstants, so a value cast from one of
        /// these enums to another lands on the matching "all" member.
        /// </summary>
        blobAll = 1073741824,
    }
    #endregion
    
    #region BlobAnalysisErrorConstants Enum
    /// <summary>
    /// MBlobAnalysisErrorValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobAnalysisErrorConstants
    {
        /// <summary>
        /// A marker that starts the range rather than an error of its own. The real codes follow
        /// from 1001 to 1027 without gaps, 27 in all.
        /// </summary>
        _errBeginningOfBlobAnalysisErrorCodes = 1000,
        /// <summary>
        /// Every member has an explicit number, so reordering the lines keeps each value. A new
        /// code must take a fresh number after 1027, or two names would share one value.
        /// </summary>
        errOnlyCumulativeDelete = 1001,
        err3SortingKeysMax = 1002,
        errFeatureMustBeSelected = 1003,
        errFeatureHasSortingKey = 1004,
        errCannotAddKeyInSelectedPriority = 1005,
        errDuplicateFeature = 1006,
        errDuplicatePriority = 1007,
        errInvalidPriorityLevel = 1008,
        errInvalidOrdering = 1009,
        errNoSelectedFeatureLeft = 1010,
        errNoBlobFoundAtTheseCoordinates = 1011,
        errNoBlobFoundAtLabelValue = 1012,
        /// <summary>
        /// Codes are compared by value. Enum.IsDefined(typeof(BlobAnalysisErrorConstants), code)
        /// returns false for any number outside 1000 to 1027, which tells a caller the code is not
        /// in this list.
        /// </summary>
        errTooManyBlobs = 1013,
        errDestSizeBitTooSmall = 1014,
        errOnlyCumulativeAllowed = 1015,
        errFilterOnIndexInvalid = 1016,
        errAlreadyAtHighestPriority = 1017,
        errAlreadyAtLowestPriority = 1018,
        errFilterOnIndexMustBeCumulative = 1019,
        errFilterOnIndexCannotInclude = 1020,
        /// <summary>
        /// errBlobIndexOutOfRange (1021) and errFilterOnIndexInvalid (1016) are separate codes. A
        /// caller that maps codes to messages needs an entry for each, since no numeric pattern
        /// groups related errors.
        /// </summary>
        errBlobIndexOutOfRange = 1021,
        errSpecificUnsupported = 1022,
        errFeatureNotCalculated = 1023,
        errInvalidSeedImage = 1024,
        errInvalidBlobDrawParameter = 1025,
        errInvalidBlobAnalysis = 1026,
        /// <summary>
        /// 1027 is the highest defined code. A larger number cast to this enum is still a legal
        /// enum value at runtime, but ToString then prints the bare number instead of a name.
        /// </summary>
        errInvalidCriterion = 1027,
    }
    #endregion
    
    #region BlobChainsClass Class
    /// <summary>
    /// BlobChainsClass
    /// </summary>
    [ComImport()]
    [DefaultMember("Item")]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("2CBDA1A6-EFD7-11D1-8B6D-006008AB34C5")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class BlobChainsClass :
        IBlobChains,
        BlobChains,
        System.Collections.IEnumerable
    {
        #region Methods
        /// <summary>
        /// Item
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1043:UseIntegralOrStringArgumentForIndexers", Justification="Machine generated.")]
        [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2225:OperatorOverloadsHaveNamedAlternates", Justification="Machine generated.")]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern BlobChain Item([In()] int Index);

        /// <summary>
        /// GetEnumerator
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(64)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11" +
            "d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        #endregion
    }
    #endregion
    
    #region BlobCriterionConstants Enum
    /// <summary>
    /// MBlobCriterionValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobCriterionConstants
    {
        /// <summary>
        /// 134217728 is 2 to the 27th. The three criterion values occupy bits 27, 29 and 30, each a
        /// single bit shared with no other member.
        /// </summary>
        blobIncludedBlobs = 134217728,
        /// <summary>
        /// 536870912 is 2 to the 29th, two bit places above blobIncludedBlobs. Bit 28 between them
        /// is taken by the default value 268435456 used in BlobDefaultConstants and elsewhere.
        /// </summary>
        blobExcludedBlobs = 536870912,
        /// <summary>
        /// Repeats BlobAllConstants.blobAll. The included, excluded and all selections have the
        /// same numbers as mIncludedBlobs, mExcludedBlobs and mAllBlobs in BlobOldConstants.
        /// </summary>
        blobAllBlobs = 1073741824,
        /// <summary>
        /// CenterOfGravity is the programs' name for the blobs whose centers of gravity they list:
        /// the ones the filters keep.
        /// </summary>
        CenterOfGravity = blobIncludedBlobs,
    }
    #endregion
    
    #region BlobDefaultConstants Enum
    /// <summary>
    /// MBlobDefaultValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobDefaultConstants
    {
        /// <summary>
        /// 268435456 is 2 to the 28th, between blobIncludedBlobs (bit 27) and blobExcludedBlobs
        /// (bit 29). The same number is used as blobFilterInputUnitsDefault and blobMergeDefault,
        /// so one default value serves all three enums.
        /// </summary>
        blobDefault = 268435456,
    }
    #endregion
    
    #region BlobDrawOperationConstants Enum
    /// <summary>
    /// MBlobDrawOperationValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobDrawOperationConstants
    {
        /// <summary>
        /// Each draw value is a single bit, with no overlaps: 1, 8, 32, 64, 128, 256, 512, 1024,
        /// 4096, 8192 and 16384, eleven in all. Bit 16 is left to blobDrawFeretBox in
        /// BlobOldConstants.
        /// </summary>
        blobDrawBlobs = 1024,
        blobDrawBlobsContour = 256,
        blobDrawHoles = 8192,
        blobDrawHolesContour = 16384,
        blobDrawBox = 32,
        /// <summary>
        /// blobDrawBoxCenter has the lowest value, 1. As a result,
        /// default(BlobDrawOperationConstants), which is 0, names no draw operation at all.
        /// </summary>
        blobDrawBoxCenter = 1,
        blobDrawPosition = 64,
        blobDrawFeretMinimum = 4096,
        blobDrawFeretMaximum = 8,
        blobDrawAxis = 512,
        /// <summary>
        /// 128 is the value Mark aliases. Because both names share it, Enum.GetName or ToString on
        /// 128 may return either name, and .NET does not define which.
        /// </summary>
        blobDrawCenterOfGravity = 128,
        /// <summary>
        /// Mark is the programs' name for marking each blob at its center of gravity.
        /// </summary>
        Mark = blobDrawCenterOfGravity,
    }
    #endregion
    
    #region BlobFeatureConstants Enum
    /// <summary>
    /// MBlobFeatureValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobFeatureConstants
    {
        /// <summary>
        /// blobArea is 2, the default feature of Add in BlobFiltersClass. It is also the same
        /// number as blobAreas in BlobResultTypeConstants and mArea in BlobOldConstants.
        /// </summary>
        blobArea = 2,
        blobBoxXMinimum = 6,
        blobBoxYMinimum = 7,
        blobBoxXMaximum = 8,
        blobBoxYMaximum = 9,
        blobBreadth = 49,
        /// <summary>
        /// 4130 is blobBinary (4096) plus 34, and its grayscale partner is blobGrayscale (512) plus
        /// 34. Every binary/grayscale pair below follows this split: the low part is shared, and
        /// either 4096 or 512 is added.
        /// </summary>
        blobCenterOfGravityX = 4130,
        /// <summary>
        /// 546 = 512 + 34. Swapping the 512 bit for the 4096 bit turns any grayscale feature here
        /// into its binary counterpart, for example 547 - 512 + 4096 = 4131 for the Y center of
        /// gravity.
        /// </summary>
        blobCenterOfGravityXGrayscale = 546,
        blobCenterOfGravityY = 4131,
        blobCenterOfGravityYGrayscale = 547,
        /// <summary>
        /// Central moments use low parts 41 to 43 and ordinary moments 36 to 40, in both the 4096
        /// and the 512 families. So X0Y2 central is 4096 + 42 = 4138, and its grayscale form is 512
        /// + 42 = 554.
        /// </summary>
        blobCentralMomentX0Y2 = 4138,
        blobCentralMomentX0Y2Grayscale = 554,
        blobCentralMomentX2Y0 = 4139,
        blobCentralMomentX2Y0Grayscale = 555,
        blobCentralMomentX1Y1 = 4137,
        blobCentralMomentX1Y1Grayscale = 553,
        blobCompactness = 25,
        blobConvexPerimeter = 20,
        blobElongation = 50,
        blobEulerNumber = 47,
        blobFeretElongation = 27,
        blobFeretX = 72,
        blobFeretY = 5,
        blobFirstPointX = 75,
        blobFirstPointY = 132,
        /// <summary>
        /// 1024 is the same number as blobOrdinary in BlobMomentTypeConstants and blobDrawBlobs in
        /// BlobDrawOperationConstants. The number alone does not say which is meant; only the enum
        /// type does.
        /// </summary>
        blobGeneralFeret = 1024,
        /// <summary>
        /// 6144 is 4096 + 2048, the same value as blobCentralBinaryOnly in BlobMomentTypeConstants.
        /// The 2560 on the next line is 512 + 2048, matching blobCentralGrayScaleOnly.
        /// </summary>
        blobGeneralMoment = 6144,
        blobGeneralMomentGrayscale = 2560,
        blobIntercept0 = 51,
        blobIntercept45 = 52,
        blobIntercept90 = 53,
        blobIntercept135 = 54,
        /// <summary>
        /// blobLength at 8192 stands apart from the small feature numbers. As an int it equals
        /// blobDrawHoles and blobFilterInputUnitsWorld, so casting it between enums by value
        /// changes what it names.
        /// </summary>
        blobLength = 8192,
        blobMaximumFeretAngle = 17,
        blobMaximumFeretDiameter = 16,
        blobMaximumPixelValue = 31,
        blobMeanFeretDiameter = 18,
        blobMeanPixelValue = 32,
        blobMinimumFeretAngle = 15,
        blobMinimumFeretDiameter = 14,
        blobMinimumPixelValue = 30,
        blobMomentX0Y1 = 4132,
        blobMomentX0Y1Grayscale = 548,
        blobMomentX1Y0 = 4133,
        blobMomentX1Y0Grayscale = 549,
        blobMomentX1Y1 = 4134,
        blobMomentX1Y1Grayscale = 550,
        blobMomentX0Y2 = 4135,
        blobMomentX0Y2Grayscale = 551,
        blobMomentX2Y0 = 4136,
        blobMomentX2Y0Grayscale = 552,
        blobNumberOfHoles = 26,
        blobNumberOfRuns = 55,
        blobPerimeter = 3,
        blobPrincipalAxisAngle = 4140,
        blobPrincipalAxisAngleGrayscale = 556,
        blobRoughness = 28,
        blobSecondaryAxisAngle = 4141,
        blobSecondaryAxisAngleGrayscale = 557,
        blobSigmaOfPixelValues = 33,
        blobSumOfPixelValues = 29,
        blobSumOfSquaredPixelValues = 46,
        blobXMinimumAtYMinimum = 21,
        blobXMaximumAtYMaximum = 22,
        blobYMinimumAtXMaximum = 23,
        blobYMaximumAtXMinimum = 24,
        blobXMinimumAtYMaximum = 58,
        blobXMaximumAtYMinimum = 59,
        blobYMinimumAtXMinimum = 60,
        /// <summary>
        /// Codes 58 to 61 complete the eight extreme-point features that began at 21 to 24.
        /// BlobResultTypeConstants has plural members for all eight, while BlobOldConstants lists
        /// only the 21 to 24 group.
        /// </summary>
        blobYMaximumAtXMaximum = 61,
    }
    #endregion
    
    #region BlobFeatureListClass Class
    /// <summary>
    /// BlobFeatureListClass
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("55971083-D3AA-11D1-B8AC-006008BFA272")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class BlobFeatureListClass :
        IBlobFeatureList,
        BlobFeatureList
    {
        #region Methods
        /// <summary>
        /// SelectAll
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1030:UseEventsWhereAppropriate", Justification="Machine generated.")]
        [DispId(47)]
        public virtual extern void SelectAll();

        /// <summary>
        /// DeselectAll
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1030:UseEventsWhereAppropriate", Justification="Machine generated.")]
        [DispId(48)]
        public virtual extern void DeselectAll();

        /// <summary>
        /// Compactness
        /// </summary>
        [DispId(49)]
        public virtual extern bool Compactness { [DispId(49)] get; [DispId(49)] [param: In()] set; }
        #endregion
    }
    #endregion
    
    #region BlobFilterConditionConstants Enum
    /// <summary>
    /// MBlobFilterConditionValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobFilterConditionConstants
    {
        /// <summary>
        /// blobOutOfRange is 2 and blobInRange is 1, so the numbers do not follow declaration
        /// order. Code must use the names, never a member's position in this list.
        /// </summary>
        blobOutOfRange = 2,
        blobInRange = 1,
        blobEqualTo = 3,
        blobNotEqualTo = 4,
        blobGreaterThan = 5,
        /// <summary>
        /// blobLessThan (6) is the default condition of BlobFiltersClass.Add. There it is paired
        /// with blobExclude, blobArea and both bounds set to 0.
        /// </summary>
        blobLessThan = 6,
        blobGreaterOrEqualTo = 7,
        blobLessOrEqualTo = 8,
        /// <summary>
        /// 0 is default(BlobFilterConditionConstants). An unset condition field therefore reads as
        /// blobNotApplicable rather than as any comparison.
        /// </summary>
        blobNotApplicable = 0,
    }
    #endregion
    
    #region BlobFilterInputUnitsConstants Enum
    /// <summary>
    /// MBlobFilterInputUnitsValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobFilterInputUnitsConstants
    {
        /// <summary>
        /// The same 2 to the 28th as blobDefault. Pixel units take 4096 and world units 8192,
        /// numbers that also appear as blobBinary and blobLength in other enums.
        /// </summary>
        blobFilterInputUnitsDefault = 268435456,
        blobFilterInputUnitsPixel = 4096,
        blobFilterInputUnitsWorld = 8192,
    }
    #endregion
    
    #region BlobFilterTypeConstants Enum
    /// <summary>
    /// MBlobFilterTypeValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobFilterTypeConstants
    {
        /// <summary>
        /// Include, exclude and delete take the consecutive numbers 1 to 3, matching mInclude,
        /// mExclude and mDelete in BlobOldConstants. BlobFiltersClass.Add defaults to blobExclude
        /// (2).
        /// </summary>
        blobInclude = 1,
        blobExclude = 2,
        blobDelete = 3,
        /// <summary>
        /// blobMerge is 64, a single bit well above the 1 to 3 run. Its value cannot coincide with
        /// any other filter type.
        /// </summary>
        blobMerge = 64,
    }
    #endregion
    
    #region BlobFiltersClass Class
    /// <summary>
    /// BlobFiltersClass
    /// </summary>
    [ComImport()]
    [DefaultMember("Item")]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("B5C2C0C6-304C-11D2-8332-00608CC9CA57")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class BlobFiltersClass :
        IBlobFilters,
        BlobFilters,
        System.Collections.IEnumerable
    {
        #region Methods
        /// <summary>
        /// Item
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1043:UseIntegralOrStringArgumentForIndexers", Justification="Machine generated.")]
        [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2225:OperatorOverloadsHaveNamedAlternates", Justification="Machine generated.")]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern BlobFilter Item([In()] int Index);

        /// <summary>
        /// Add
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1062:Validate arguments of public methods", MessageId="1#", Justification="Machine generated.")]
        [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1062:Validate arguments of public methods", MessageId="2#", Justification="Machine generated.")]
        [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1030:UseEventsWhereAppropriate", Justification="Machine generated.")]
        [DispId(1)]
        public virtual extern int Add(
            [In()] BlobFilterTypeConstants FilterType = BlobFilterTypeConstants.blobExclude,
            [In()] BlobFeatureConstants Feature = BlobFeatureConstants.blobArea,
            [In()] BlobFilterConditionConstants Condition = BlobFilterConditionConstants.blobLessThan,
            [In()] double LowValue = 0,
            [In()] double HighValue = 0);

        /// <summary>
        /// Remove
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1030:UseEventsWhereAppropriate", Justification="Machine generated.")]
        [DispId(2)]
        public virtual extern void Remove([In()] int Index);

        /// <summary>
        /// GetEnumerator
        /// </summary>
        [TypeLibFunc(64)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11" +
            "d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        #endregion
    }
    #endregion
    
    #region BlobForegroundPixelValueConstants Enum
    /// <summary>
    /// MBlobForegroundPixelValueValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobForegroundPixelValueConstants
    {
        /// <summary>
        /// 128 and 256 are adjacent bits and match mNonZero and mZero in BlobOldConstants. Neither
        /// is 0, so default(BlobForegroundPixelValueConstants) is not a defined member.
        /// </summary>
        blobNonZero = 128,
        /// <summary>
        /// UseBlack below shares 256 with blobZero, so ToString on that value may show either name.
        /// </summary>
        blobZero = 256,
        /// <summary>
        /// UseBlack is the programs' name for dark (zero) foreground pixels.
        /// </summary>
        UseBlack = blobZero,
    }
    #endregion
    
    #region BlobIdentifierBlobTypeConstants Enum
    /// <summary>
    /// MBlobIdentifierBlobTypeValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobIdentifierBlobTypeConstants
    {
        /// <summary>
        /// The values are not in declaration order: blobEntireImage is 1, blobIndividual 2,
        /// blobLabeled 4 and blobLabeledTouching 5. No member has 3, and the first three match
        /// mEntireImage, mIndividual and mLabeled.
        /// </summary>
        blobIndividual = 2,
        blobEntireImage = 1,
        blobLabeled = 4,
        /// <summary>
        /// 5 is blobLabeled (4) plus 1, the only member here that is not a single bit.
        /// BlobOldConstants has no m-prefixed member with this meaning.
        /// </summary>
        blobLabeledTouching = 5,
    }
    #endregion
    
    #region BlobInquireAndControlConstants Enum
    /// <summary>
    /// MBlobInquireAndControlValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobInquireAndControlConstants
    {
        /// <summary>
        /// The only member is 0, which is also default(BlobInquireAndControlConstants). Any other
        /// number cast to this enum is legal in C# but has no name.
        /// </summary>
        blobInquireAndControlNotApplicable = 0,
    }
    #endregion
    
    #region BlobLabelImageModeConstants Enum
    /// <summary>
    /// MBlobLabelImageModeValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobLabelImageModeConstants
    {
        /// <summary>
        /// Clear is 1 and no-clear is 2, the same as mClear and mNoClear. 0, the default of this
        /// enum, names neither mode.
        /// </summary>
        blobClear = 1,
        blobNoClear = 2,
    }
    #endregion
    
    #region BlobLatticeConstants Enum
    /// <summary>
    /// MBlobLatticeValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobLatticeConstants
    {
        /// <summary>
        /// 16 and 32 are adjacent single bits. They are the same numbers as
        /// blobSortingKeysPropertyPage and blobHistoryPropertyPage, so only the enum type keeps
        /// them apart.
        /// </summary>
        blob4Connected = 16,
        blob8Connected = 32,
    }
    #endregion
    
    #region BlobMaximumNumberOfFeretAnglesConstants Enum
    /// <summary>
    /// MBlobMaximumNumberOfFeretAnglesValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobMaximumNumberOfFeretAnglesConstants
    {
        /// <summary>
        /// The single value 64 repeats mMaximumNumberOfFeretAngles in BlobOldConstants. It is also
        /// the same number as blobMerge and blobDrawPosition in other enums.
        /// </summary>
        blobMaximumNumberOfFeretAngles = 64,
    }
    #endregion
    
    #region BlobMergeOptionConstants Enum
    /// <summary>
    /// MBlobMergeOption
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobMergeOptionConstants
    {
        /// <summary>
        /// The merge default reuses 268435456 (2 to the 28th). blobMergeTopBottom is 4096 and
        /// blobMergeCopy is 131072 (2 to the 17th), so the three options are distinct single bits.
        /// </summary>
        blobMergeDefault = 268435456,
        blobMergeTopBottom = 4096,
        blobMergeCopy = 131072,
    }
    #endregion
    
    #region BlobMomentTypeConstants Enum
    /// <summary>
    /// MBlobMomentConstants
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobMomentTypeConstants
    {
        /// <summary>
        /// Moment types build on two base bits, central 2048 and ordinary 1024. The restricted
        /// types add 4096 for binary-only or 512 for grayscale-only.
        /// </summary>
        blobCentral = 2048,
        blobOrdinary = 1024,
        /// <summary>
        /// 6144 = 2048 + 4096 (central, binary only). Likewise 2560 = 2048 + 512, 5120 = 1024 +
        /// 4096 and 1536 = 1024 + 512, so each restricted type is its base plus one bit from
        /// BlobPixelTypeConstants.
        /// </summary>
        blobCentralBinaryOnly = 6144,
        blobCentralGrayScaleOnly = 2560,
        blobOrdinaryBinaryOnly = 5120,
        blobOrdinaryGrayScaleOnly = 1536,
        /// <summary>
        /// blobNone is 0 and therefore default(BlobMomentTypeConstants). It carries neither a base
        /// bit nor a pixel-type bit.
        /// </summary>
        blobNone = 0,
    }
    #endregion
    
    #region BlobOldConstants Enum
    /// <summary>
    /// MBlobConstant
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobOldConstants
    {
        /// <summary>
        /// Most numbers here repeat a value from one of the blob-prefixed enums under an m-prefixed
        /// name, and many occur several times. For example, 1 is mEntireImage, mInclude,
        /// mLabelValue, mClear, mDecreasing and mPriority1.
        /// </summary>
        mNonZero = 128,
        mZero = 256,
        mIndividual = 2,
        mEntireImage = 1,
        mLabeled = 4,
        /// <summary>
        /// Because these duplicates share one enum, Enum.GetName or ToString on a value such as 1
        /// may return any name that carries it, and .NET does not define which. Compare values, not
        /// names.
        /// </summary>
        mInclude = 1,
        mExclude = 2,
        mDelete = 3,
        mArea = 2,
        mBoxXMinimum = 6,
        mBoxYMinimum = 7,
        mBoxXMaximum = 8,
        mBoxYMaximum = 9,
        mBreadth = 49,
        mCenterOfGravityX = 4130,
        mCenterOfGravityXGrayscale = 546,
        mCenterOfGravityY = 4131,
        mCenterOfGravityYGrayscale = 547,
        mCentralMomentX0Y2 = 4138,
        mCentralMomentX0Y2Grayscale = 554,
        mCentralMomentX2Y0 = 4139,
        mCentralMomentX2Y0Grayscale = 555,
        mCentralMomentX1Y1 = 4137,
        mCentralMomentX1Y1Grayscale = 553,
        mCompactness = 25,
        mConvexPerimeter = 20,
        mElongation = 50,
        mEulerNumber = 47,
        mFeretElongation = 27,
        mFeretX = 72,
        mFeretY = 5,
        mFirstPointX = 75,
        mFirstPointY = 132,
        mGeneralFeret = 1024,
        mGeneralMoment = 6144,
        mGeneralMomentGrayscale = 2560,
        mIntercept0 = 51,
        mIntercept45 = 52,
        mIntercept90 = 53,
        mIntercept135 = 54,
        mLength = 8192,
        mMaximumFeretAngle = 17,
        mMaximumFeretDiameter = 16,
        mMaximumPixelValue = 31,
        mMeanFeretDiameter = 18,
        mMeanPixelValue = 32,
        mMinimumFeretAngle = 15,
        mMinimumFeretDiameter = 14,
        mMinimumPixelValue = 30,
        mMomentX0Y1 = 4132,
        mMomentX0Y1Grayscale = 548,
        mMomentX1Y0 = 4133,
        mMomentX1Y0Grayscale = 549,
        mMomentX1Y1 = 4134,
        mMomentX1Y1Grayscale = 550,
        mMomentX0Y2 = 4135,
        mMomentX0Y2Grayscale = 551,
        mMomentX2Y0 = 4136,
        mMomentX2Y0Grayscale = 552,
        mNumberOfHoles = 26,
        mNumberOfRuns = 55,
        mPerimeter = 3,
        mPrincipalAxisAngle = 4140,
        mPrincipalAxisAngleGrayscale = 556,
        mRoughness = 28,
        mSecondaryAxisAngle = 4141,
        mSecondaryAxisAngleGrayscale = 557,
        mSigmaOfPixelValues = 33,
        mSumOfPixelValues = 29,
        mSumOfSquaredPixelValues = 46,
        mXMinimumAtYMinimum = 21,
        mXMaximumAtYMaximum = 22,
        mYMinimumAtXMaximum = 23,
        mYMaximumAtXMinimum = 24,
        /// <summary>
        /// The plural forms from here on repeat the singular numbers above. For example, mAreas and
        /// mArea are both 2, and mBoxXMinimums and mBoxXMinimum are both 6, so either name passes
        /// the same integer.
        /// </summary>
        mAreas = 2,
        mBoxXMinimums = 6,
        mBoxYMinimums = 7,
        mBoxXMaximums = 8,
        mBoxYMaximums = 9,
        mBreadths = 49,
        mCentersOfGravityX = 4130,
        mCentersOfGravityXGrayscale = 546,
        mCentersOfGravityY = 4131,
        mCentersOfGravityYGrayscale = 547,
        mCentralMomentsX0Y2 = 4138,
        mCentralMomentsX0Y2Grayscale = 554,
        mCentralMomentsX2Y0 = 4139,
        mCentralMomentsX2Y0Grayscale = 555,
        mCentralMomentsX1Y1 = 4137,
        mCentralMomentsX1Y1Grayscale = 553,
        /// <summary>
        /// The chain numbers 67, 65 and 144, the chained-pixel count 56 and the run numbers 100 to
        /// 102 have no singular counterpart above. They appear only in the plural list, as they do
        /// in BlobResultTypeConstants.
        /// </summary>
        mChainIndexes = 67,
        mChainXCoordinates = 65,
        mChainYCoordinates = 144,
        mAllCompactness = 25,
        mConvexPerimeters = 20,
        mElongations = 50,
        mEulerNumbers = 47,
        mFeretElongations = 27,
        mFeretsX = 72,
        mFeretsY = 5,
        mFirstPointsX = 75,
        mFirstPointsY = 132,
        mGeneralFerets = 1024,
        mGeneralMoments = 6144,
        mGeneralMomentsGrayscale = 2560,
        mIntercepts0 = 51,
        mIntercepts45 = 52,
        mIntercepts90 = 53,
        mIntercepts135 = 54,
        mMaximumFeretAngles = 17,
        mMaximumFeretDiameters = 16,
        mMaximumPixelValues = 31,
        mMeanFeretDiameters = 18,
        mMeanPixelValues = 32,
        mMinimumFeretAngles = 15,
        mMinimumFeretDiameters = 14,
        mMinimumPixelValues = 30,
        mMomentsX0Y1 = 4132,
        mMomentsX0Y1Grayscale = 548,
        mMomentsX1Y0 = 4133,
        mMomentsX1Y0Grayscale = 549,
        mMomentsX1Y1 = 4134,
        mMomentsX1Y1Grayscale = 550,
        mMomentsX0Y2 = 4135,
        mMomentsX0Y2Grayscale = 551,
        mMomentsX2Y0 = 4136,
        mMomentsX2Y0Grayscale = 552,
        mNumbersOfChainedPixels = 56,
        mNumbersOfHoles = 26,
        mNumbersOfRuns = 55,
        mPerimeters = 3,
        mPrincipalAxisAngles = 4140,
        mPrincipalAxisAnglesGrayscale = 556,
        mAllRoughness = 28,
        mRunLengths = 100,
        mRunXCoordinates = 101,
        mRunYCoordinates = 102,
        mSecondaryAxisAngles = 4141,
        mSecondaryAxisAnglesGrayscale = 557,
        mSigmasOfPixelValues = 33,
        mSumsOfPixelValues = 29,
        mSumsOfSquaredPixelValues = 46,
        mXMinimumAtYMinimums = 21,
        mXMaximumAtYMaximums = 22,
        mYMinimumAtXMaximums = 23,
        mYMaximumAtXMinimums = 24,
        /// <summary>
        /// mLabelValue 1 and mIndex -1 repeat blobLabelValue and blobIndex from
        /// BlobAdditionalFilterConstants.
        /// </summary>
        mLabelValue = 1,
        mIndex = -1,
        mCentral = 2048,
        mOrdinary = 1024,
        mCentralBinaryOnly = 6144,
        mCentralGrayScaleOnly = 2560,
        mOrdinaryBinaryOnly = 5120,
        mOrdinaryGrayScaleOnly = 1536,
        mIncludedBlobs = 134217728,
        mExcludedBlobs = 536870912,
        mAllBlobs = 1073741824,
        /// <summary>
        /// mFalse 0 and mTrue -1 follow the COM VARIANT_BOOL convention, where true has every bit
        /// set. A .NET bool true converted to int is 1, not -1, so the two must not be mixed when
        /// passed as integers.
        /// </summary>
        mFalse = 0,
        mTrue = -1,
        /// <summary>
        /// mBinaryOnly 4096 and mGrayScaleOnly 512 equal blobBinary and blobGrayscale, the
        /// pixel-type bits that are added to the feature and moment numbers above.
        /// </summary>
        mBinaryOnly = 4096,
        mGrayScaleOnly = 512,
        mClear = 1,
        mNoClear = 2,
        /// <summary>
        /// mIncreasing 0 and mDecreasing 1 match BlobOrderingConstants. The mPriority1 to
        /// mPriority3 members that follow match BlobPriorityConstants.
        /// </summary>
        mIncreasing = 0,
        mDecreasing = 1,
        mPriority1 = 1,
        mPriority2 = 2,
        mPriority3 = 3,
        mMaximumNumberOfFeretAngles = 64,
        /// <summary>
        /// The only member without the m prefix, and the only draw value with no member in
        /// BlobDrawOperationConstants. 16 is the one bit that enum leaves free between 8 and 32;
        /// passing it to Draw needs a cast such as
        /// (BlobDrawOperationConstants)(int)BlobOldConstants.blobDrawFeretBox.
        /// </summary>
        blobDrawFeretBox = 16,
    }
    #endregion
    
    #region BlobOrderingConstants Enum
    /// <summary>
    /// MBlobOrderingValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobOrderingConstants
    {
        /// <summary>
        /// blobIncreasing is 0, so default(BlobOrderingConstants) and an unset ordering field both
        /// read as increasing.
        /// </summary>
        blobIncreasing = 0,
        blobDecreasing = 1,
    }
    #endregion
    
    #region BlobPixelTypeConstants Enum
    /// <summary>
    /// MBlobPixelClassTypeValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobPixelTypeConstants
    {
        /// <summary>
        /// These two bits are the ones added to feature and moment codes: grayscale 512 and binary
        /// 4096. For example, blobMomentX1Y0 is 4096 + 37 and blobMomentX1Y0Grayscale is 512 + 37.
        /// </summary>
        blobGrayscale = 512,
        blobBinary = 4096,
    }
    #endregion
    
    #region BlobPixelsClass Class
    /// <summary>
    /// BlobPixelsClass
    /// </summary>
    [ComImport()]
    [DefaultMember("Item")]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("2CBDA1AC-EFD7-11D1-8B6D-006008AB34C5")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class BlobPixelsClass :
        IBlobPixels,
        BlobPixels,
        System.Collections.IEnumerable
    {
        #region Methods
        /// <summary>
        /// Item
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1043:UseIntegralOrStringArgumentForIndexers", Justification="Machine generated.")]
        [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2225:OperatorOverloadsHaveNamedAlternates", Justification="Machine generated.")]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern BlobPixel Item([In()] int Index);

        /// <summary>
        /// GetEnumerator
        /// </summary>
        [TypeLibFunc(64)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11" +
            "d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        #endregion
    }
    #endregion
    
    #region BlobPriorityConstants Enum
    /// <summary>
    /// MBlobPriorityValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobPriorityConstants
    {
        /// <summary>
        /// Priorities run from 1 to 3 with no 0, so default(BlobPriorityConstants) is not a defined
        /// level. mPriority1 to mPriority3 carry the same numbers.
        /// </summary>
        blobPriority1 = 1,
        blobPriority2 = 2,
        blobPriority3 = 3,
    }
    #endregion
    
    #region BlobPropertyPagesConstants Enum
    /// <summary>
    /// MBlobPropertyPageValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobPropertyPagesConstants
    {
        /// <summary>
        /// The six pages are the bits 1, 2, 4, 8, 16 and 32, so any combination has a unique
        /// number. For example, the general page plus the filters page is 1 + 8 = 9.
        /// </summary>
        blobGeneralPropertyPage = 1,
        blobAttributesPropertyPage = 2,
        blobFeatureListPropertyPage = 4,
        blobFiltersPropertyPage = 8,
        blobSortingKeysPropertyPage = 16,
        blobHistoryPropertyPage = 32,
        /// <summary>
        /// 16777215 is 2 to the 24th minus 1, with the low 24 bits all set. It covers the six page
        /// bits above plus 18 more bits that no member names.
        /// </summary>
        blobAllPropertyPages = 16777215,
    }
    #endregion
    
    #region BlobResultClass Class
    /// <summary>
    /// BlobResultClass
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("97031338-DABA-11D1-8B64-006008AB34C5")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class BlobResultClass :
        IBlobResult,
        BlobResult
    {
        #region Methods
        /// <summary>
        /// Draw
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1030:UseEventsWhereAppropriate", Justification="Machine generated.")]
        [DispId(69)]
        public virtual extern void Draw([In()] [MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In()] BlobDrawOperationConstants Operation);

        /// <summary>
        /// CenterOfGravityX, CenterOfGravityY
        /// </summary>
        [DispId(70)]
        public virtual extern double CenterOfGravityX { [DispId(70)] get; }

        /// <summary>
        /// Get-only like CenterOfGravityX, with dispatch id 71 following 70. Each read is a
        /// separate call on the COM object, so code that needs both coordinates makes two calls.
        /// </summary>
        [DispId(71)]
        public virtual extern double CenterOfGravityY { [DispId(71)] get; }
        #endregion
    }
    #endregion
    
    #region BlobResultTypeConstants Enum
    /// <summary>
    /// MBlobResultTypeValues
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1027:MarkEnumsWithFlags", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1712:DoNotPrefixEnumValuesWithTypeName", Justification="Machine generated.")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Interoperability", "CA1404:CallGetLastErrorImmediatelyAfterPInvoke", Justification="Machine generated.")]
    public enum BlobResultTypeConstants
    {
        /// <summary>
        /// Result type numbers equal the feature numbers under plural names: blobAreas 2 matches
        /// blobArea, and blobCentersOfGravityX 4130 matches blobCenterOfGravityX. A feature value
        /// cast to this enum therefore names the matching result.
        /// </summary>
        blobAreas = 2,
        blobBoxXMinimums = 6,
        blobBoxYMinimums = 7,
        blobBoxXMaximums = 8,
        blobBoxYMaximums = 9,
        blobBreadths = 49,
        blobCentersOfGravityX = 4130,
        blobCentersOfGravityXGrayscale = 546,
        blobCentersOfGravityY = 4131,
        blobCentersOfGravityYGrayscale = 547,
        blobCentralMomentsX0Y2 = 4138,
        blobCentralMomentsX0Y2Grayscale = 554,
        blobCentralMomentsX2Y0 = 4139,
        blobCentralMomentsX2Y0Grayscale = 555,
        blobCentralMomentsX1Y1 = 4137,
        blobCentralMomentsX1Y1Grayscale = 553,
        /// <summary>
        /// The chain entries 67, 65 and 144 have no member in BlobFeatureConstants. Casting them to
        /// that enum gives unnamed values.
        /// </summary>
        blobChainIndexes = 67,
        blobChainXCoordinates = 65,
        blobChainYCoordinates = 144,
        blobAllCompactness = 25,
        blobConvexPerimeters = 20,
        blobElongations = 50,
        blobEulerNumbers = 47,
        blobFeretElongations = 27,
        blobFeretsX = 72,
        blobFeretsY = 5,
        blobFirstPointsX = 75,
        blobFirstPointsY = 132,
        blobGeneralFerets = 1024,
        blobGeneralMoments = 6144,
        blobGeneralMomentsGrayscale = 2560,
        blobIntercepts0 = 51,
        blobIntercepts45 = 52,
        blobIntercepts90 = 53,
        blobIntercepts135 = 54,
        blobLengths = 8192,
        blobMaximumFeretAngles = 17,
        blobMaximumFeretDiameters = 16,
        blobMaximumPixelValues = 31,
        blobMeanFeretDiameters = 18,
        blobMeanPixelValues = 32,
        blobMinimumFeretAngles = 15,
        blobMinimumFeretDiameters = 14,
        blobMinimumPixelValues = 30,
        blobMomentsX0Y1 = 4132,
        blobMomentsX0Y1Grayscale = 548,
        blobMomentsX1Y0 = 4133,
        blobMomentsX1Y0Grayscale = 549,
        blobMomentsX1Y1 = 4134,
        blobMomentsX1Y1Grayscale = 550,
        blobMomentsX0Y2 = 4135,
        blobMomentsX0Y2Grayscale = 551,
        blobMomentsX2Y0 = 4136,
        blobMomentsX2Y0Grayscale = 552,
        /// <summary>
        /// 56 for chained pixel counts is likewise a result-only number. BlobFeatureConstants
        /// defines nothing at 56.
        /// </summary>
        blobNumbersOfChainedPixels = 56,
        blobNumbersOfHoles = 26,
        blobNumbersOfRuns = 55,
        blobPerimeters = 3,
        blobPrincipalAxisAngles = 4140,
        blobPrincipalAxisAnglesGrayscale = 556,
        blobAllRoughness = 28,
        /// <summary>
        /// Run lengths and run coordinates take the consecutive numbers 100, 101 and 102, none of
        /// which BlobFeatureConstants defines.
        /// </summary>
        blobRunLengths = 100,
        blobRunXCoordinates = 101,
        blobRunYCoordinates = 102,
        blobSecondaryAxisAngles = 4141,
        blobSecondaryAxisAnglesGrayscale = 557,
        blobSigmasOfPixelValues = 33,
        blobSumsOfPixelValues = 29,
        blobSumsOfSquaredPixelValues = 46,
        blobXMinimumAtYMinimums = 21,
        blobXMaximumAtYMaximums = 22,
        blobYMinimumAtXMaximums = 23,
        blobYMaximumAtXMinimums = 24,
        blobXMinimumAtYMaximums = 58,
        blobXMaximumAtYMinimums = 59,
        blobYMinimumAtXMinimums = 60,
        /// <summary>
        /// 61 closes the extreme-point group 58 to 61. The largest number in this enum is 8192 for
        /// blobLengths, above the binary feature codes that reach 4141 and the general moments at
        /// 6144.
        /// </summary>
        blobYMaximumAtXMaximums = 61,
    }
    #endregion
}
#pragma warning restore 1591
