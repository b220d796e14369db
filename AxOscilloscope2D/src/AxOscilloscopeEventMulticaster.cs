/*
 * Receives the ActiveX oscilloscope's COM events through the __Oscilloscope sink interface and
 * re-raises each one on the AxOscilloscope wrapper given to the constructor, with that wrapper as
 * the sender. Mouse events are packed into event objects, and after the handlers run, their field
 * values are written back to the caller's ref parameters.
 */
using System;
using System.Windows;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using Oscilloscope2D;

namespace AxOscilloscope2D
{
	/// <summary>
	/// Event sink for the ActiveX control.
	///   Forwards all events of the control to its hosting wrapper.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxOscilloscopeEventMulticaster : Oscilloscope2D.__Oscilloscope
	{
		/// <summary>
		/// Set only by the constructor; each handler calls through it, so a null wrapper throws
		/// when any event arrives.
		/// </summary>
		AxOscilloscope parent;

		public AxOscilloscopeEventMulticaster(AxOscilloscope parent)
		{
			this.parent = parent;
		}

  		public virtual void Click()
		{
			// Click carries no data, so a new empty EventArgs is sent.
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnClickEvent(parent, e);
		}

		public virtual void Dblclick()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnDblclick(parent, e);
		}
  
		public virtual void MouseDown(ref short button, ref short shift, ref float x, ref float y)
		{
			__Oscilloscope_MouseDownEvent e = new __Oscilloscope_MouseDownEvent(button, shift, x, y);
			parent.RaiseOnMouseDownEvent(parent, e);

		    // Copying back after the raise returns any changes handlers made to button, shift, x
		    // or y through the ref parameters.
		    button = e.button;
		    shift  = e.shift;
		    x      = e.x;
		    y      = e.y;
		}
	
		public virtual void MouseMove(ref short button, ref short shift, ref float x, ref float y)
		{
			__Oscilloscope_MouseMoveEvent e = new __Oscilloscope_MouseMoveEvent(button, shift, x, y);
			parent.RaiseOnMouseMoveEvent(parent, e);

		    button = e.button;
		    shift  = e.shift;
		    x      = e.x;
		    y      = e.y;
        }
	
		public virtual void MouseUp(ref short button, ref short shift, ref float x, ref float y)
		{
			__Oscilloscope_MouseUpEvent e = new __Oscilloscope_MouseUpEvent(button, shift, x, y);
			parent.RaiseOnMouseUpEvent(parent, e);

		    button = e.button;
		    shift  = e.shift;
		    x      = e.x;
		    y      = e.y;
		}
	}
}
