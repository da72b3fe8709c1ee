namespace AxValnoTix {
    using System.Windows.Forms;
    using System.Security.Permissions;
    using System.Runtime.CompilerServices;
    using System.Runtime.Versioning;
    using ValnoTix;

    /// <summary>
    /// Implements the gauge's event interface on behalf of one AxAdvThermo wrapper.
    /// </summary>
    public class AxAdvThermoEventMulticaster : ValnoTix._ISelnoviaThermoEvents  {

        private AxAdvThermo parent;

        public AxAdvThermoEventMulticaster(AxAdvThermo parent) {
            this.parent = parent;
        }

        /// <summary>
        /// The wrapper offers no device-removed event, so this call has no handler to reach.
        /// </summary>
        public virtual void OnDeviceRemoved(int DeviceNumber) {
        }
    }
}
