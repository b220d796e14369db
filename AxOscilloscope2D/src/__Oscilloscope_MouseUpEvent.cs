/*
 * Carries the button, shift state and x/y position of one mouse-up, as public fields.
 */
namespace AxOscilloscope2D
{
	public class __Oscilloscope_MouseUpEvent
	{
		public short button;
		public short shift;
		public float x;
		public float y;
        
		public __Oscilloscope_MouseUpEvent(short button, short shift, float x, float y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}
}
