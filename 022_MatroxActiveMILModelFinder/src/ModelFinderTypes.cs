namespace Matrox.ActiveMIL.ModelFinder
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The types the model finder interop code names and that its first files lacked. Coclass
    /// interfaces carry the Guid of their default interface and name the class that implements it,
    /// so code can use the plain name as the type of the control, a collection or an item.
    /// </summary>
    [ComImport, Guid("9C6D416D-1BB9-4065-8040-089B0A0D94CA"), CoClass(typeof(MModelFinderClass))]
    public interface MModelFinder : IModelFinderControl, IModelFinderEvents_Event
    {
    }

    /// <summary>
    /// Event side of MModelFinderClass; the class declares no .NET events, so it has no members.
    /// </summary>
    [ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface IModelFinderEvents_Event
    {
    }

    [ComImport, Guid("D08316FA-6C12-4778-BB84-E3C6B4E7C0D0"), CoClass(typeof(ModelFinderModelsClass))]
    public interface ModelFinderModels : IModelFinderModels
    {
    }

    [ComImport, Guid("434D1BBC-EC93-4C96-807E-66C72936EFE6"), CoClass(typeof(ModelFinderModelClass))]
    public interface ModelFinderModel : IModelFinderModel
    {
    }

    [ComImport, Guid("0A338E1C-8B26-440E-8488-7A9005141906"), CoClass(typeof(ModelFinderResultsClass))]
    public interface ModelFinderResults : IModelFinderResults
    {
    }

    [ComImport, Guid("BFDAECE5-6E2B-401F-AB12-9F61803B1085"), CoClass(typeof(ModelFinderResultClass))]
    public interface ModelFinderResult : IModelFinderResult
    {
    }

    [ComImport, Guid("3D136D4C-BDDB-46E8-B09F-9C43987E4CDC"), CoClass(typeof(ModelFinderEdgelsClass))]
    public interface ModelFinderEdgels : IModelFinderEdgels
    {
    }

    [ComImport, Guid("1BD80608-AE5B-4A30-9B86-3E693633D7BA"), CoClass(typeof(ModelFinderChainsClass))]
    public interface ModelFinderChains : IModelFinderChains
    {
    }

    /// <summary>
    /// Items of the chain and edgel collections. Nothing reads a member of them, so they declare
    /// none.
    /// </summary>
    public interface ModelFinderChain
    {
    }

    public interface ModelFinderEdgel
    {
    }

    /// <summary>
    /// How an image model was defined: the reference point it had in its source image.
    /// </summary>
    public interface ModelFinderModelImageDefinition
    {
        double OriginalReferenceX { get; }

        double OriginalReferenceY { get; }
    }
}
