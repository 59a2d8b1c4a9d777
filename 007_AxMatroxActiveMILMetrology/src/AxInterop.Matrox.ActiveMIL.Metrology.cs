/*
 * Implements the IMetrologyEvents sink so each ResultsModified callback is handed to the owning
 * AxMMetrology through RaiseOnResultsModified.
 */
namespace AxMatrox.ActiveMIL.Metrology
{
[System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
public class AxMMetrologyEventMulticaster : Matrox.ActiveMIL.Metrology.IMetrologyEvents
{
   private AxMMetrology parent;

   public AxMMetrologyEventMulticaster(AxMMetrology parent)
   {
      this.parent = parent;
   }

   public virtual void ResultsModified()
   {
      System.EventArgs e = new System.EventArgs();
      // The parent is the sender and the EventArgs are empty, since the callback has no
      // parameters.
      parent.RaiseOnResultsModified(parent,e);
   }

}
}
