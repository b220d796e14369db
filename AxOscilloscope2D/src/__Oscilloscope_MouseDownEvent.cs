/*
 * Carries the button, shift state and x/y position of one mouse-down, set by the constructor into
 * public fields.
 */
namespace AxOscilloscope2D
{
    public class __Oscilloscope_MouseDownEvent
    {
        public short button;
        public short shift;
        public float x;
        public float y;

        public __Oscilloscope_MouseDownEvent(short button, short shift, float x, float y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
}
