// Stand-in for the ButtonEx control library (ButtonEx.ButtonEx), which no registry serves: a plain
// Button with the two members part 007's forms set, ColorMode and SelectColor. The forms choose
// the button colours themselves from ColorMode.
using System.Drawing;
using System.Windows.Forms;

namespace ButtonEx
{
    public class ButtonEx : Button
    {
        public short ColorMode { get; set; }

        public Color SelectColor { get; set; }
    }
}
