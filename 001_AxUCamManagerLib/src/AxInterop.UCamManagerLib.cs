namespace AxUCamManagerLib
{
    /// <summary>
    /// COM sees no generated class interface, so it reaches this sink only through
    /// _IUCamManagerXEvents.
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
            System.EventArgs e = new System.EventArgs();
            // Handlers receive the wrapper control as sender, not this sink.
            this.parent.RaiseOnOnCamDBClick(this.parent, e);
        }

        public virtual void OnCamRClick()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnCamRClick(this.parent, e);
        }
    }
}
