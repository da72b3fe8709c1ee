/*
 * Routes the graph's events to delegates: one public delegate field per event, set by whoever
 * holds the instance. Each interface method checks its own field and, if it is set, calls it with
 * the arguments unchanged; if it is null, the event is dropped without error. No method here reads
 * or changes another method's field, so delegates can be set or cleared one at a time in any
 * order. The constructor starts every field at null and the cookie at zero.
 */
namespace AdvGraphLib
{

	/// <summary>
	/// With ClassInterfaceType.None, COM builds no class interface for this type, so COM callers
	/// can reach it only through the interfaces it implements, here _IAdvIntensityGraphEvents.
	/// </summary>
	[System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public sealed class _IAdvIntensityGraphEvents_SinkHelper : _IAdvIntensityGraphEvents
	{
		/// <summary>
		/// Each delegate field below belongs to the method of the same event name. A null field
		/// means that event has no handler.
		/// </summary>
		public _IAdvIntensityGraphEvents_MouseUpEventHandler m_MouseUpDelegate;

		public _IAdvIntensityGraphEvents_MouseMoveEventHandler m_MouseMoveDelegate;

		public _IAdvIntensityGraphEvents_MouseDownEventHandler m_MouseDownDelegate;

		public _IAdvIntensityGraphEvents_KeyUpEventHandler m_KeyUpDelegate;

		public _IAdvIntensityGraphEvents_KeyPressEventHandler m_KeyPressDelegate;

		public _IAdvIntensityGraphEvents_KeyDownEventHandler m_KeyDownDelegate;

		public _IAdvIntensityGraphEvents_DblClickEventHandler m_DblClickDelegate;

		public _IAdvIntensityGraphEvents_ClickEventHandler m_ClickDelegate;

		public _IAdvIntensityGraphEvents_ErrorEventHandler m_ErrorDelegate;

		public _IAdvIntensityGraphEvents_MapMouseMoveEventHandler m_MapMouseMoveDelegate;

		public _IAdvIntensityGraphEvents_MapMouseUpEventHandler m_MapMouseUpDelegate;

		public _IAdvIntensityGraphEvents_MapMouseDownEventHandler m_MapMouseDownDelegate;

		public _IAdvIntensityGraphEvents_MapAreaMouseMoveEventHandler m_MapAreaMouseMoveDelegate;

		public _IAdvIntensityGraphEvents_MapAreaMouseUpEventHandler m_MapAreaMouseUpDelegate;

		public _IAdvIntensityGraphEvents_MapAreaMouseDownEventHandler m_MapAreaMouseDownDelegate;

		/// <summary>
		/// Set to zero by the constructor. No code in this class reads or changes it after that.
		/// </summary>
		public int m_dwCookie;

		/// <summary>
		/// Mouse events pass button, shift and x, y straight through. If m_MouseUpDelegate is null,
		/// the call simply returns.
		/// </summary>
		public void MouseUp(short button, short shift, int x, int y)
		{
			if (((this.m_MouseUpDelegate) != (null)))
			{
				this.m_MouseUpDelegate(button, shift, x, y);
				return;
			}
		}

		public void MouseMove(short button, short shift, int x, int y)
		{
			if (((this.m_MouseMoveDelegate) != (null)))
			{
				this.m_MouseMoveDelegate(button, shift, x, y);
				return;
			}
		}

		public void MouseDown(short button, short shift, int x, int y)
		{
			if (((this.m_MouseDownDelegate) != (null)))
			{
				this.m_MouseDownDelegate(button, shift, x, y);
				return;
			}
		}

		public void KeyUp(short keyCode, short shift)
		{
			if (((this.m_KeyUpDelegate) != (null)))
			{
				this.m_KeyUpDelegate(keyCode, shift);
				return;
			}
		}

		/// <summary>
		/// Only the single key value is passed. There is no shift argument, unlike KeyUp and
		/// KeyDown.
		/// </summary>
		public void KeyPress(short keyAscii)
		{
			if (((this.m_KeyPressDelegate) != (null)))
			{
				this.m_KeyPressDelegate(keyAscii);
				return;
			}
		}

		public void KeyDown(short keyCode, short shift)
		{
			if (((this.m_KeyDownDelegate) != (null)))
			{
				this.m_KeyDownDelegate(keyCode, shift);
				return;
			}
		}

		public void DblClick()
		{
			if (((this.m_DblClickDelegate) != (null)))
			{
				this.m_DblClickDelegate();
				return;
			}
		}

		public void Click()
		{
			if (((this.m_ClickDelegate) != (null)))
			{
				this.m_ClickDelegate();
				return;
			}
		}

		/// <summary>
		/// The number and description are passed on as given, including a null description.
		/// </summary>
		public void Error(short number, string description)
		{
			if (((this.m_ErrorDelegate) != (null)))
			{
				this.m_ErrorDelegate(number, description);
				return;
			}
		}

		/// <summary>
		/// Because x, y and value are passed by ref through to the delegate, any object the handler
		/// assigns to them is what the caller sees after MapMouseMove returns. With no delegate
		/// set, they stay unchanged.
		/// </summary>
		public void MapMouseMove(short button, short shift, ref object x, ref object y, ref object value)
		{
			if (((this.m_MapMouseMoveDelegate) != (null)))
			{
				this.m_MapMouseMoveDelegate(button, shift, ref x, ref y, ref value);
				return;
			}
		}

		public void MapMouseUp(short button, short shift, ref object x, ref object y, ref object value)
		{
			if (((this.m_MapMouseUpDelegate) != (null)))
			{
				this.m_MapMouseUpDelegate(button, shift, ref x, ref y, ref value);
				return;
			}
		}

		public void MapMouseDown(short button, short shift, ref object x, ref object y, ref object value)
		{
			if (((this.m_MapMouseDownDelegate) != (null)))
			{
				this.m_MapMouseDownDelegate(button, shift, ref x, ref y, ref value);
				return;
			}
		}

		/// <summary>
		/// Same as the Map handlers, but with only x and y by ref and no value argument.
		/// </summary>
		public void MapAreaMouseMove(short button, short shift, ref object x, ref object y)
		{
			if (((this.m_MapAreaMouseMoveDelegate) != (null)))
			{
				this.m_MapAreaMouseMoveDelegate(button, shift, ref x, ref y);
				return;
			}
		}

		public void MapAreaMouseUp(short button, short shift, ref object x, ref object y)
		{
			if (((this.m_MapAreaMouseUpDelegate) != (null)))
			{
				this.m_MapAreaMouseUpDelegate(button, shift, ref x, ref y);
				return;
			}
		}

		public void MapAreaMouseDown(short button, short shift, ref object x, ref object y)
		{
			if (((this.m_MapAreaMouseDownDelegate) != (null)))
			{
				this.m_MapAreaMouseDownDelegate(button, shift, ref x, ref y);
				return;
			}
		}

		/// <summary>
		/// Only code in this assembly can create the helper. The explicit null and zero assignments
		/// give the same values the fields would already have by default.
		/// </summary>
		internal _IAdvIntensityGraphEvents_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_MouseUpDelegate = null;
			this.m_MouseMoveDelegate = null;
			this.m_MouseDownDelegate = null;
			this.m_KeyUpDelegate = null;
			this.m_KeyPressDelegate = null;
			this.m_KeyDownDelegate = null;
			this.m_DblClickDelegate = null;
			this.m_ClickDelegate = null;
			this.m_ErrorDelegate = null;
			this.m_MapMouseMoveDelegate = null;
			this.m_MapMouseUpDelegate = null;
			this.m_MapMouseDownDelegate = null;
			this.m_MapAreaMouseMoveDelegate = null;
			this.m_MapAreaMouseUpDelegate = null;
			this.m_MapAreaMouseDownDelegate = null;
		}
	}
}
