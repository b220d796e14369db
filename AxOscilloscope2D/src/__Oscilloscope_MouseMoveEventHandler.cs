/*
 * Handler signature for MouseMoveEvent: a sender plus the mouse-move data.
 */
namespace AxOscilloscope2D
{   
	public delegate void __Oscilloscope_MouseMoveEventHandler(object sender, __Oscilloscope_MouseMoveEvent e);
}
