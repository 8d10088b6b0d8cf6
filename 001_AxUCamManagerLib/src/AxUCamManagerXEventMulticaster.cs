/*
 * Implements _IUCamManagerXEvents by passing each callback to the matching Raise method on the
 * parent AxUCamManagerX, with that parent as sender and empty event arguments.
 */
namespace AxUCamManagerLib
{
    /// <summary>
    /// No class interface is generated, so COM clients reach this object only through the
    /// implemented event interface.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxUCamManagerXEventMulticaster : UCamManagerLib._IUCamManagerXEvents
    {
        
        private AxUCamManagerX parent;
        
        public AxUCamManagerXEventMulticaster(AxUCamManagerX parent)
        {
            this.parent = parent;
        }

        public virtual void OnCamDBClick()
        {
            this.parent.RaiseOnCamDBClick(this.parent, new System.EventArgs());
        }

        public virtual void OnCamRClick()
        {
            this.parent.RaiseOnCamRClick(this.parent, new System.EventArgs());
        }
    }
}
