/*
 * Receives callbacks from the COM control's event interface and forwards each one to the owning
 * AxAdvAO. Each callback wraps its arguments in an event object and calls the matching Raise
 * method. For the two bulk-transfer callbacks, values left on the event object are passed back to
 * the COM caller.
 */
using System;
using System.Windows.Forms;

namespace AxMitaVan
{
	/// <summary>
	/// Handles routing events from the COM control's connection point (AxAdvAOEventMulticaster) and
	/// broadcasting to the AxHost's connection points (OnOnDeviceRemoved and
	/// OnOnSecondHalfBulkDataTransferred, OnOnFirstHalfBulkDataTransferred, OnOnTerminate, OnOnUnderRun,
	/// OnOnTimeOut).
	/// </summary>
	public class AxAdvAOEventMulticaster : MitaVan._ISelnoviaAOEvents
	{
		/// <summary>
		/// The parent must be non-null before any callback arrives, since every handler below
		/// dereferences it.
		/// </summary>
		public AxAdvAOEventMulticaster(AxAdvAO parent) 
		{
			this.parent = parent;
		}
		virtual public void OnDeviceRemoved(int deviceNumber)
		{
			_IAdvAOEvents_OnDeviceRemovedEvent e = new _IAdvAOEvents_OnDeviceRemovedEvent(deviceNumber);
			parent.RaiseOnOnDeviceRemoved(parent,e);
		}
		virtual public void OnSecondHalfBulkDataTransferred(out object dataArray, ref int dataCount)
		{
			_IAdvAOEvents_OnSecondHalfBulkDataTransferredEvent e = new _IAdvAOEvents_OnSecondHalfBulkDataTransferredEvent(dataCount);
			parent.RaiseOnOnSecondHalfBulkDataTransferred(parent,e);
			// Copied only after raising, so any dataArray and dataCount set by handlers reach the
			// COM caller through the out and ref parameters.
			dataArray = e.dataArray;
			dataCount = e.dataCount;
		}
		virtual public void OnFirstHalfBulkDataTransferred(out object dataArray, ref int dataCount)
		{
			_IAdvAOEvents_OnFirstHalfBulkDataTransferredEvent e = new _IAdvAOEvents_OnFirstHalfBulkDataTransferredEvent(dataCount);
			parent.RaiseOnOnFirstHalfBulkDataTransferred(parent,e);
			dataArray = e.dataArray;
			dataCount = e.dataCount;
		}
		virtual public void OnTerminate()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnOnTerminate(parent,e);
		}
		virtual public void OnUnderRun()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnOnUnderRun(parent,e);
		}
		virtual public void OnTimeOut()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnOnTimeOut(parent,e);
		}
		private AxAdvAO parent;
	}
}
