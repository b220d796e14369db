/*
 * Handler signature for MouseUpEvent: a sender plus the mouse-up data.
 */
namespace AxOscilloscope2D
{   
	public delegate void __Oscilloscope_MouseUpEventHandler(object sender, __Oscilloscope_MouseUpEvent e);
}
