using System.Reflection;
using System.Runtime.InteropServices;

namespace Matrox.ActiveMIL.Metrology
{
	/// <summary>
	/// The types the metrology interop code names and that its first files lacked, each with only
	/// the members that this part, its wrapper and the programs use. The interface ids of this
	/// part are not known, so these interfaces are plain managed interfaces; DispIds are given
	/// where the matching class member shows them. Enum values are plain distinct numbers; the
	/// default members take 0x10000000, the default code used throughout these files.
	/// </summary>
	[DefaultMember("Item")]
	public interface IMetrologyResultsFeatures
	{
		[DispId(0)]
		MetrologyResultsFeature Item([In] int Index);

		[DispId(5)]
		void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetFeatureDrawingOperationConstants Operation);
	}

	[DefaultMember("Item")]
	public interface IMetrologyResultsFeaturePoints
	{
		[DispId(0)]
		MetrologyResultsFeaturePoint Item([In] int Index);
	}

	[DefaultMember("Item")]
	public interface IMetrologyResultsFeatureSegments
	{
		[DispId(0)]
		MetrologyResultsFeatureSegment Item([In] int Index);
	}

	public interface IMetrologyResultsFeaturesGlobalFrame
	{
	}

	[DefaultMember("Item")]
	public interface IMetrologyResultsTolerances
	{
		[DispId(0)]
		MetrologyResultsTolerance Item([In] int Index);


		[DispId(1)]
		int Count {[DispId(1)] get;}

		[DispId(2)]
		void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetToleranceDrawingOperationConstants Operation);
	}

	public interface IMetrologyResultsTolerance
	{
		[DispId(1)]
		MetToleranceStatusConstants ToleranceStatus {[DispId(1)] get;}

		[DispId(2)]
		double Value {[DispId(2)] get;}

		[DispId(3)]
		void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetToleranceDrawingOperationConstants Operation);
	}

	public interface IMetrologyTemplateImage
	{
	}

	public interface IMetrologyTemplateReferenceImage
	{
	}

	[DefaultMember("Item")]
	public interface IMetrologyTolerances
	{
		[DispId(0)]
		MetrologyTolerance Item([In] int Index);

		[DispId(3)]
		int Add([In] MetToleranceTypeConstants ToleranceType, [In, MarshalAs(UnmanagedType.Struct)] object FeatureArray, [In, MarshalAs(UnmanagedType.Struct)] object SubFeatureArray);
	}

	public interface IMetrologyTolerance
	{
		[DispId(1)]
		MetToleranceTypeConstants ToleranceType {[DispId(1)] get;}

		/// <summary>Sets the tolerance's limits (metValueMin, metValueMax).</summary>
		[DispId(8)]
		void Control([In] MetInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
	}

	/// <summary>
	/// Coclass interfaces: each names the class that implements it, so code can use the plain name
	/// as the type of the collection or item.
	/// </summary>
	[CoClass(typeof(MetrologyResultsFeaturesClass))]
	public interface MetrologyResultsFeatures : IMetrologyResultsFeatures
	{
	}

	[CoClass(typeof(MetrologyResultsFeaturePointsClass))]
	public interface MetrologyResultsFeaturePoints : IMetrologyResultsFeaturePoints
	{
	}

	[CoClass(typeof(MetrologyResultsFeatureSegmentsClass))]
	public interface MetrologyResultsFeatureSegments : IMetrologyResultsFeatureSegments
	{
	}

	[CoClass(typeof(MetrologyResultsFeaturesGlobalFrameClass))]
	public interface MetrologyResultsFeaturesGlobalFrame : IMetrologyResultsFeaturesGlobalFrame
	{
	}

	[CoClass(typeof(MetrologyResultsTolerancesClass))]
	public interface MetrologyResultsTolerances : IMetrologyResultsTolerances
	{
	}

	[CoClass(typeof(MetrologyResultsToleranceClass))]
	public interface MetrologyResultsTolerance : IMetrologyResultsTolerance
	{
	}

	[CoClass(typeof(MetrologyTemplateImageClass))]
	public interface MetrologyTemplateImage : IMetrologyTemplateImage
	{
	}

	[CoClass(typeof(MetrologyTemplateReferenceImageClass))]
	public interface MetrologyTemplateReferenceImage : IMetrologyTemplateReferenceImage
	{
	}

	[CoClass(typeof(MetrologyTolerancesClass))]
	public interface MetrologyTolerances : IMetrologyTolerances
	{
	}

	[CoClass(typeof(MetrologyToleranceClass))]
	public interface MetrologyTolerance : IMetrologyTolerance
	{
	}

	/// <summary>
	/// The results of Calculate: the measured or constructed features and the tolerances.
	/// </summary>
	public interface MetrologyResults
	{
		void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetDrawingOperationConstants Operation);

		MetrologyResultsFeatures Features { get; }

		MetrologyResultsTolerances Tolerances { get; }
	}

	/// <summary>
	/// One feature's results; a feature holds circles, segments or points, depending on its
	/// geometry.
	/// </summary>
	public interface MetrologyResultsFeature
	{
		MetrologyResultsFeatureCircles Circles { get; }

		MetrologyResultsFeatureSegments Segments { get; }

		MetrologyResultsFeaturePoints Points { get; }
	}

	[DefaultMember("Item")]
	public interface MetrologyResultsFeatureCircles
	{
		[DispId(0)]
		MetrologyResultsFeatureCircle Item([In] int Index);
	}

	public interface MetrologyResultsFeatureCircle
	{
		double Radius { get; }
	}

	public interface MetrologyResultsFeatureSegment
	{
		double Length { get; }
	}

	public interface MetrologyResultsFeaturePoint
	{
		double X { get; }

		double Y { get; }
	}

	/// <summary>
	/// The features the control measures or constructs, numbered from 1 in the order they are
	/// added, and the global frame their regions are placed in.
	/// </summary>
	[DefaultMember("Item")]
	public interface MetrologyFeatures
	{
		[DispId(0)]
		IMetrologyFeature Item([In] int Index);

		int AddMeasuredFeature([In] MetMeasuredGeometryConstants Geometry, [In] MetMeasuredBuildOperationConstants BuildOperation);

		/// <summary>Adds a feature built from the features whose numbers the array holds.</summary>
		int AddConstructedFeature([In] MetConstructedGeometryConstants Geometry, [In, MarshalAs(UnmanagedType.Struct)] object FeatureArray);

		void Remove([In] int Index);

		MetrologyFeaturesGlobalFrame GlobalFrame { get; }
	}

	public interface MetrologyFeaturesGlobalFrame
	{
		MetrologyFeaturesGlobalFramePosition Position { get; }
	}

	/// <summary>
	/// Places the global frame on an occurrence found by another tool control.
	/// </summary>
	public interface MetrologyFeaturesGlobalFramePosition
	{
		void PositionFromResult([In, MarshalAs(UnmanagedType.IDispatch)] object ResultControl, [In] int Index, [In] MetPositionFromResultOptionConstants Option);

		/// <summary>The frame's origin and its angle in degrees (counter-clockwise on the screen).</summary>
		double X { get; set; }

		double Y { get; set; }

		double Angle { get; set; }
	}

	/// <summary>
	/// The settings of a measured feature: the region in which its edges are searched.
	/// </summary>
	public interface MetrologyMeasuredParameters
	{
		MetrologyRegion Region { get; }
	}

	public interface MetrologyRegion
	{
		MetrologyRegionRing Ring { get; }

		MetrologyRegionRectangle Rectangle { get; }
	}

	/// <summary>
	/// A rectangular region: SizeX along its Angle (degrees, counter-clockwise on the screen),
	/// SizeY across it.
	/// </summary>
	public interface MetrologyRegionRectangle
	{
		double CenterX { get; set; }

		double CenterY { get; set; }

		double SizeX { get; set; }

		double SizeY { get; set; }

		double Angle { get; set; }
	}

	/// <summary>
	/// A ring-shaped region: the band between StartRadius and EndRadius around the center.
	/// </summary>
	public interface MetrologyRegionRing
	{
		double CenterX { get; set; }

		double CenterY { get; set; }

		double StartRadius { get; set; }

		double EndRadius { get; set; }
	}

	public enum MetDrawingOperationConstants
	{
		metDrawFeatures = 1,
		metDrawRegions = 2
	}

	/// <summary>
	/// M_MAJOR and M_RADIUS are flags that the programs combine with Or.
	/// </summary>
	public enum MetFeatureDrawingOperationConstants
	{
		M_DEFAULT = 0x10000000,
		M_MAJOR = 1,
		M_RADIUS = 2
	}

	public enum MetInquireAndControlConstants
	{
		metValueMin = 1,
		metValueMax = 2
	}

	public enum MetMeasuredBuildOperationConstants
	{
		M_DEFAULT = 0x10000000
	}

	public enum MetMeasuredGeometryConstants
	{
		M_RING_SEGMENT = 1,
		M_SEGMENT = 2,
		M_POINT = 3
	}

	/// <summary>A constructed point is the centre of a circle; a constructed segment joins two features' centres or points.</summary>
	public enum MetConstructedGeometryConstants
	{
		M_POINT = 1,
		M_SEGMENT = 2
	}

	public enum MetPositionFromResultOptionConstants
	{
		metPositionFromResultObject = 1
	}

	/// <summary>
	/// 0xffffff selects every page, as for the other tools.
	/// </summary>
	public enum MetPropertyPagesConstants
	{
		metAllPropertyPages = 0xffffff
	}

	public enum MetStreamTypeConstants
	{
	}

	public enum MetToleranceDrawingOperationConstants
	{
		metDrawAll = 0x40000000
	}

	public enum MetToleranceStatusConstants
	{
		metToleranceStatusInTolerance = 1,
		metToleranceStatusOutOfTolerance = 2
	}

	/// <summary>
	/// The programs show a tolerance's type as its member name without the "met" prefix.
	/// </summary>
	public enum MetToleranceTypeConstants
	{
		metPerpendicularity = 1,
		metParallelism = 2,
		metDistance = 3,
		metRadius = 4
	}
}
