/*
 * Receives the calls of the _IAdvGraphEvents interface and passes each one on to a matching public
 * delegate field. Each interface method checks its own field and, if a handler is set, calls it
 * with the same arguments in the same order. The fields are the only state, and other code fills
 * them in after creating the helper. Until a field is assigned, its event is dropped with no
 * error. Arguments declared ref object reach the handler by reference, so values the handler
 * writes go back to whoever raised the event.
 */
using System.Runtime.InteropServices;

namespace AdvGraphLib
{
	/// <summary>
	/// With ClassInterfaceType.None, COM generates no class interface for this type, so COM clients
	/// reach the object only through the interfaces it implements, here _IAdvGraphEvents.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class _IAdvGraphEvents_SinkHelper : _IAdvGraphEvents
	{
		/// <summary>
		/// There is one public delegate field per interface method. Each is null until assigned,
		/// and assigning a field replaces whatever handler it held before. Handlers can be combined
		/// on a field with the usual delegate += operator.
		/// </summary>
		public _IAdvGraphEvents_MouseUpEventHandler m_MouseUpDelegate;
		public _IAdvGraphEvents_MouseMoveEventHandler m_MouseMoveDelegate;
		public _IAdvGraphEvents_MouseDownEventHandler m_MouseDownDelegate;
		public _IAdvGraphEvents_KeyUpEventHandler m_KeyUpDelegate;
		public _IAdvGraphEvents_KeyPressEventHandler m_KeyPressDelegate;
		public _IAdvGraphEvents_KeyDownEventHandler m_KeyDownDelegate;
		public _IAdvGraphEvents_DblClickEventHandler m_DblClickDelegate;
		public _IAdvGraphEvents_ClickEventHandler m_ClickDelegate;
		public _IAdvGraphEvents_ChartFileFinishedEventHandler m_ChartFileFinishedDelegate;
		public _IAdvGraphEvents_ErrorEventHandler m_ErrorDelegate;
		public _IAdvGraphEvents_AnnotationMouseMoveEventHandler m_AnnotationMouseMoveDelegate;
		public _IAdvGraphEvents_AnnotationMouseUpEventHandler m_AnnotationMouseUpDelegate;
		public _IAdvGraphEvents_AnnotationMouseDownEventHandler m_AnnotationMouseDownDelegate;
		public _IAdvGraphEvents_PlotMouseMoveEventHandler m_PlotMouseMoveDelegate;
		public _IAdvGraphEvents_PlotMouseUpEventHandler m_PlotMouseUpDelegate;
		public _IAdvGraphEvents_PlotMouseDownEventHandler m_PlotMouseDownDelegate;
		public _IAdvGraphEvents_CursorMouseMoveEventHandler m_CursorMouseMoveDelegate;
		public _IAdvGraphEvents_CursorMouseUpEventHandler m_CursorMouseUpDelegate;
		public _IAdvGraphEvents_CursorMouseDownEventHandler m_CursorMouseDownDelegate;
		public _IAdvGraphEvents_PlotAreaMouseMoveEventHandler m_PlotAreaMouseMoveDelegate;
		public _IAdvGraphEvents_PlotAreaMouseUpEventHandler m_PlotAreaMouseUpDelegate;
		public _IAdvGraphEvents_PlotAreaMouseDownEventHandler m_PlotAreaMouseDownDelegate;
		public _IAdvGraphEvents_AnnotationChangeEventHandler m_AnnotationChangeDelegate;
		public _IAdvGraphEvents_CursorChangeEventHandler m_CursorChangeDelegate;
		/// <summary>
		/// m_dwCookie starts at 0 in the constructor and is not read or changed by any code here.
		/// Because it is public, other code can set and read it.
		/// </summary>
		public int m_dwCookie;

		#region _IAdvGraphEvents Members

		/// <summary>
		/// The mouse methods pass the button and shift values and the integer x and y through
		/// unchanged. There is no conversion or range check.
		/// </summary>
		public void MouseUp(short button, short shift, int x, int y)
		{
			// The null test turns an event with no handler into a silent no-op instead of a
			// NullReferenceException.
			if (m_MouseUpDelegate != null)
				m_MouseUpDelegate(button, shift, x, y);
		}

		public void MouseMove(short button, short shift, int x, int y)
		{
			if (m_MouseMoveDelegate != null)
				m_MouseMoveDelegate(button, shift, x, y);
		}

		public void MouseDown(short button, short shift, int x, int y)
		{
			if (m_MouseDownDelegate != null)
				m_MouseDownDelegate(button, shift, x, y);
		}

		public void KeyUp(short keyCode, short shift)
		{
			if (m_KeyUpDelegate != null)
				m_KeyUpDelegate(keyCode, shift);
		}

		/// <summary>
		/// KeyPress carries a single key value and no shift state, unlike KeyUp and KeyDown.
		/// </summary>
		public void KeyPress(short keyAscii)
		{
			if (m_KeyPressDelegate != null)
				m_KeyPressDelegate(keyAscii);
		}

		public void KeyDown(short keyCode, short shift)
		{
			if (m_KeyDownDelegate != null)
				m_KeyDownDelegate(keyCode, shift);
		}

		public void DblClick()
		{
			if (m_DblClickDelegate != null)
				m_DblClickDelegate();
		}

		public void Click()
		{
			if (m_ClickDelegate != null)
				m_ClickDelegate();
		}

		/// <summary>
		/// The result value reaches the handler exactly as received, so any meaning given to it is
		/// left to the handler.
		/// </summary>
		public void ChartFileFinished(int result)
		{
			if (m_ChartFileFinishedDelegate != null)
				m_ChartFileFinishedDelegate(result);
		}

		/// <summary>
		/// If no error handler is assigned, the number and description are discarded with nothing
		/// logged or thrown.
		/// </summary>
		public void Error(short number, string description)
		{
			if (m_ErrorDelegate != null)
				m_ErrorDelegate(number, description);
		}

		/// <summary>
		/// Because x and y are passed by ref, the delegate works on the caller's own variables. If
		/// a handler sets x to a new object, that object is what the caller sees once this call
		/// returns.
		/// </summary>
		public void AnnotationMouseMove(short button, short shift, ref object x, ref object y, short index)
		{
			if (m_AnnotationMouseMoveDelegate != null)
				m_AnnotationMouseMoveDelegate(button, shift, ref x, ref y, index);
		}

		public void AnnotationMouseUp(short button, short shift, ref object x, ref object y, short index)
		{
			if (m_AnnotationMouseUpDelegate != null)
				m_AnnotationMouseUpDelegate(button, shift, ref x, ref y, index);
		}

		public void AnnotationMouseDown(short button, short shift, ref object x, ref object y, short index)
		{
			if (m_AnnotationMouseDownDelegate != null)
				m_AnnotationMouseDownDelegate(button, shift, ref x, ref y, index);
		}

		/// <summary>
		/// plotIndex is a short and pointIndex an int, and both are forwarded as given with the
		/// same by-ref write-back for x and y.
		/// </summary>
		public void PlotMouseMove(short button, short shift, ref object x, ref object y, short plotIndex, int pointIndex)
		{
			if (m_PlotMouseMoveDelegate != null)
				m_PlotMouseMoveDelegate(button, shift, ref x, ref y, plotIndex, pointIndex);
		}

		public void PlotMouseUp(short button, short shift, ref object x, ref object y, short plotIndex, int pointIndex)
		{
			if (m_PlotMouseUpDelegate != null)
				m_PlotMouseUpDelegate(button, shift, ref x, ref y, plotIndex, pointIndex);
		}

		public void PlotMouseDown(short button, short shift, ref object x, ref object y, short plotIndex, int pointIndex)
		{
			if (m_PlotMouseDownDelegate != null)
				m_PlotMouseDownDelegate(button, shift, ref x, ref y, plotIndex, pointIndex);
		}

		public void CursorMouseMove(short button, short shift, ref object x, ref object y, short index)
		{
			if (m_CursorMouseMoveDelegate != null)
				m_CursorMouseMoveDelegate(button, shift, ref x, ref y, index);
		}

		public void CursorMouseUp(short button, short shift, ref object x, ref object y, short index)
		{
			if (m_CursorMouseUpDelegate != null)
				m_CursorMouseUpDelegate(button, shift, ref x, ref y, index);
		}

		public void CursorMouseDown(short button, short shift, ref object x, ref object y, short index)
		{
			if (m_CursorMouseDownDelegate != null)
				m_CursorMouseDownDelegate(button, shift, ref x, ref y, index);
		}

		/// <summary>
		/// The PlotArea variants carry no index, only button, shift and the by-ref coordinates.
		/// </summary>
		public void PlotAreaMouseMove(short button, short shift, ref object x, ref object y)
		{
			if (m_PlotAreaMouseMoveDelegate != null)
				m_PlotAreaMouseMoveDelegate(button, shift, ref x, ref y);
		}

		public void PlotAreaMouseUp(short button, short shift, ref object x, ref object y)
		{
			if (m_PlotAreaMouseUpDelegate != null)
				m_PlotAreaMouseUpDelegate(button, shift, ref x, ref y);
		}

		public void PlotAreaMouseDown(short button, short shift, ref object x, ref object y)
		{
			if (m_PlotAreaMouseDownDelegate != null)
				m_PlotAreaMouseDownDelegate(button, shift, ref x, ref y);
		}

		/// <summary>
		/// AnnotationChange and CursorChange take their index as an int rather than a short and
		/// have no button or shift. Their x and y still write back through ref.
		/// </summary>
		public void AnnotationChange(int index, ref object x, ref object y)
		{
			if (m_AnnotationChangeDelegate != null)
				m_AnnotationChangeDelegate(index, ref x, ref y);
		}

		public void CursorChange(int index, ref object x, ref object y)
		{
			if (m_CursorChangeDelegate != null)
				m_CursorChangeDelegate(index, ref x, ref y);
		}

		#endregion

		/// <summary>
		/// The internal constructor lets only code in this assembly create a helper. The explicit
		/// zero and nulls match the runtime's default field values, so a new helper forwards
		/// nothing until its fields are assigned.
		/// </summary>
		internal _IAdvGraphEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_MouseUpDelegate = null;
			m_MouseMoveDelegate = null;
			m_MouseDownDelegate = null;
			m_KeyUpDelegate = null;
			m_KeyPressDelegate = null;
			m_KeyDownDelegate = null;
			m_DblClickDelegate = null;
			m_ClickDelegate = null;
			m_ChartFileFinishedDelegate = null;
			m_ErrorDelegate = null;
			m_AnnotationMouseMoveDelegate = null;
			m_AnnotationMouseUpDelegate = null;
			m_AnnotationMouseDownDelegate = null;
			m_PlotMouseMoveDelegate = null;
			m_PlotMouseUpDelegate = null;
			m_PlotMouseDownDelegate = null;
			m_CursorMouseMoveDelegate = null;
			m_CursorMouseUpDelegate = null;
			m_CursorMouseDownDelegate = null;
			m_PlotAreaMouseMoveDelegate = null;
			m_PlotAreaMouseUpDelegate = null;
			m_PlotAreaMouseDownDelegate = null;
			m_AnnotationChangeDelegate = null;
			m_CursorChangeDelegate = null;
		}
	}
}
