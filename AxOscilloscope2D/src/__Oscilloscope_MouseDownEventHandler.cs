/*
 * Handler signature for MouseDownEvent: a sender plus the mouse-down data.
 */
namespace AxOscilloscope2D
{
	public delegate void __Oscilloscope_MouseDownEventHandler(object sender, __Oscilloscope_MouseDownEvent e);
}
