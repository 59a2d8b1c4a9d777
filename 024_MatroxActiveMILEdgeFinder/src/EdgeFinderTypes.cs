namespace Matrox.ActiveMIL.EdgeFinder
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The types the edge finder interop code names and that its first files lacked: coclass and
    /// item interfaces, the event interface of the class and the enums, each with only the members
    /// that this part, its wrapper and the programs use. Enum values are plain distinct numbers;
    /// the default members take 0x10000000, the default code used throughout these files.
    /// </summary>
    [ComImport, Guid("94EDE021-3A7B-4CBE-A8E2-8288A4302FDC"), CoClass(typeof(MEdgeFinderClass))]
    public interface MEdgeFinder : IEdgeFinderControl, IEdgeFinderEvents_Event
    {
    }

    /// <summary>
    /// Event side of MEdgeFinderClass; the class declares no .NET events, so it has no members.
    /// </summary>
    [ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface IEdgeFinderEvents_Event
    {
    }

    [ComImport, Guid("DFF26C9B-C427-4322-A69D-227CB4A7E599"), CoClass(typeof(EdgeResultsClass))]
    public interface EdgeResults : IEdgeResults
    {
    }

    [ComImport, Guid("3FAA61AC-828D-43C9-99C6-5A80A7C23281"), CoClass(typeof(EdgeResultVerticesClass))]
    public interface EdgeResultVertices : IEdgeResultVertices
    {
    }

    [ComImport, Guid("348FA940-CF6C-4BE9-8B69-E446F5980692"), CoClass(typeof(EdgeSortingKeysClass))]
    public interface EdgeSortingKeys : IEdgeSortingKeys
    {
    }

    [ComImport, Guid("E170D104-BEA3-43A1-AAA3-C91164634D19"), CoClass(typeof(EdgeSourcePointNeighborsClass))]
    public interface EdgeSourcePointNeighbors : IEdgeSourcePointNeighbors
    {
    }

    [ComImport, Guid("0A691F0A-F5FD-4DC2-8C3B-DF50E36937D8"), CoClass(typeof(EdgeSourcePointsClass))]
    public interface EdgeSourcePoints : IEdgeSourcePoints
    {
    }

    /// <summary>
    /// These four have an interface but no class in these files, so they name no coclass.
    /// </summary>
    [ComImport, Guid("4652AAF8-8DA0-4B98-9AAF-1D7C2FA5E554")]
    public interface EdgeResult : IEdgeResult
    {
    }

    [ComImport, Guid("DDE9D261-7A35-49DA-8DAA-D31B03AFC000")]
    public interface EdgeFilters : IEdgeFilters
    {
    }

    [ComImport, Guid("72AAE036-8D11-4C15-AA81-2B5BC974E6C0")]
    public interface EdgeFeatureList : IEdgeFeatureList
    {
    }

    [ComImport, Guid("4FF2D33E-634C-4AE1-8467-D1F9DA56F87B")]
    public interface EdgeNearestNeighbors : IEdgeNearestNeighbors
    {
    }

    /// <summary>
    /// Settings objects and collection items. Nothing reads a member of them, so they declare none.
    /// </summary>
    public interface EdgeDerivativeImage
    {
    }

    public interface EdgeDrawingParameters
    {
    }

    public interface EdgeExtractionFilter
    {
    }

    public interface EdgeFillGapParameters
    {
    }

    public interface EdgeImageFeature
    {
    }

    public interface EdgeThreshold
    {
    }

    public interface EdgeFilter
    {
    }

    public interface EdgeResultEdgel
    {
    }

    public interface EdgeResultVertex
    {
    }

    public interface EdgeSortingKey
    {
    }

    public interface EdgeSourcePoint
    {
    }

    public interface EdgeSourcePointNeighbor
    {
    }

    public enum EdgeAccuracyConstants
    {
    }

    public enum EdgeChainApproximationConstants
    {
    }

    public enum EdgeChainTypeConstants
    {
        edgeStreamDefault = 0x10000000
    }

    /// <summary>
    /// Which results Draw covers. The programs draw the edges left after filtering as DrawItem,
    /// the same set as edgeIncludedEdges.
    /// </summary>
    public enum EdgeCriterionConstants
    {
        edgeIncludedEdges = 1,
        DrawItem = edgeIncludedEdges
    }

    public enum EdgeDetailLevelConstants
    {
    }

    /// <summary>
    /// What Draw renders for each result: its contour by default, or its mean Feret diameter.
    /// </summary>
    public enum EdgeDrawOperationConstants
    {
        Default = 0x10000000,
        MeanFeretDiameter = 18
    }

    /// <summary>
    /// The features filters test; edgeFeretElongation is valued as the result type edgeFeretElongations.
    /// edgeEnclosingEdges counts the closed edges around an edge: any makes it an inner edge.
    /// </summary>
    public enum EdgeFeatureConstants
    {
        edgeLabelValue = 1,
        edgeFeretElongation = 27,
        edgeEnclosingEdges = 2
    }

    public enum EdgeFileTypeConstants
    {
    }

    public enum EdgeFilterConditionConstants
    {
        edgeLessThan = 1,
        edgeGreaterThan = 2
    }

    public enum EdgeFilterTypeConstants
    {
        edgeExclude = 1
    }

    /// <summary>
    /// Positions in the control's Filters collection that ApplyFilter takes as its index: the
    /// first filter removes elongated edges, the second the inner (hole) edges.
    /// </summary>
    public enum EdgeFilterType
    {
        ElongationEdgeFilter = 1,
        HoleEdgeFilter = 2
    }

    public enum EdgeForegroundValueConstants
    {
    }

    public enum EdgeGeneralDrawOperationConstants
    {
    }

    public enum EdgeInquireAndControlConstants
    {
    }

    public enum EdgeMagnitudeTypeConstants
    {
    }

    public enum EdgeOrderingConstants
    {
        edgeIncreasing = 1
    }

    public enum EdgePriorityConstants
    {
        edgePriority1 = 1
    }

    /// <summary>
    /// 0xffffff selects every page, as for the other tools.
    /// </summary>
    public enum EdgePropertyPagesConstants
    {
        edgeAllPropertyPages = 0xffffff
    }
}
