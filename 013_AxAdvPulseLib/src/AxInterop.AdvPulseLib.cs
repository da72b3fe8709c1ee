using System;
using System.Windows.Forms;

namespace AxAdvPulseLib
{
	/// <summary>
	/// ActiveX component Event MulticastDelegate
	/// </summary>
	public class AxAdvPulseEventMulticaster : AdvPulseLib._IAdvPulseEvents
	{
		/// <summary>
		/// The wrapper control that owns this sink; assigned only in the constructor.
		/// </summary>
		private AxAdvPulse parent;

		/// <summary>
		/// Default Constructor.
		/// </summary>
		/// <param name="parent">The parent AxAdvPulse object.</param>
		public AxAdvPulseEventMulticaster( AxAdvPulse parent )
		{
			this.parent = parent;
		}
	}
}
