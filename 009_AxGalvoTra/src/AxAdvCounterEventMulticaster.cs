/*
 * Relays each OnDataReady callback to the AxAdvCounter given at construction, wrapping the ref
 * data in an event object.
 */
namespace AxGalvoTra
{
    public class AxAdvCounterEventMulticaster : GalvoTra._IAdvCounterEvents
    {
        private AxAdvCounter parent;

        public AxAdvCounterEventMulticaster(AxAdvCounter parent)
        {
            this.parent = parent;
        }

        public virtual void OnDataReady(ref object data)
        {
            _IAdvCounterEvents_OnDataReadyEvent e =
                new _IAdvCounterEvents_OnDataReadyEvent(data);
            this.parent.RaiseOnOnDataReady(this.parent, e);
            // Passes any value handlers assigned to e.data back out through the ref parameter.
            data = e.data;
        }

    }
}
