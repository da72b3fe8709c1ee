using System.Windows.Forms;

namespace AxTHERMOCONTROLLib {
    ///<summary>
    ///Event multicaster for AxThermoControl.
    ///</summary>
    public class AxThermoControlEventMulticaster : THERMOCONTROLLib._DThermoControlEvents {
        /// <summary>
        /// The owning wrapper, which relayed control events reach.
        /// </summary>
        private AxThermoControl parent;

        ///<summary>
        ///Constructor for AxThermoControlEventMulticaster.
        ///</summary>
        public AxThermoControlEventMulticaster(AxThermoControl parent) {
            // Stored as given; a null parent is not rejected here.
            this.parent = parent;
        }
    }
}
