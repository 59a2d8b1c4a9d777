// Stand-in for the imaging library's graphic context, the members that give it an owner and
// allocate it.
namespace AxMatrox.ActiveMIL
{
    public partial class AxMGraphicContext
    {
        public object OwnerSystem { get; set; }

        public bool IsAllocated { get; private set; }

        public void Allocate() { IsAllocated = true; }

        public void Free() { IsAllocated = false; }
    }
}
