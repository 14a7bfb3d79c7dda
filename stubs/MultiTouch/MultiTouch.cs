// Stand-in for the touch-zoom control library GrapeCity.Win.MultiTouch, which no registry serves.
// It holds only the members part 007's forms use: the GcZoom component with the settings the designers
// write, the enum names they set, and the combo box zoom policy NewComboBoxZoomPolicy derives from.
// It keeps the settings; there is no touch input to zoom the forms with.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace GrapeCity.Win.MultiTouch
{
    public enum InnerPanelLayoutMode { Auto, Fill, Padding, CenterLeftTop, KeepCentering }

    public enum ScrollIndicatorMode { Default, Scrollbar, None, Hide, Off }

    public enum ZoomPreviewMode { Default, Zoom, Pinch, Effect, Show }

    /// <summary>The font sizes of one zoom step: the size before the zoom and the zoom factor.</summary>
    public class ZoomFontInfo
    {
        public float CurrentFontSize { get; }

        public float ZoomFactor { get; }

        /// <summary>The font scaled by the zoom factor.</summary>
        public Font Zoom(Font font)
        {
            return new Font(font.FontFamily, font.Size * ZoomFactor, font.Style, font.Unit, font.GdiCharSet, font.GdiVerticalFont);
        }
    }

    public class ZoomPolicy
    {
    }

    /// <summary>Zooms the font of a combo box.</summary>
    public class ComboBoxZoomPolicy : ZoomPolicy
    {
        public virtual void ZoomFont(Control control, ZoomFontInfo infos)
        {
            control.Font = infos.Zoom(control.Font);
        }
    }

    /// <summary>The zoom component the forms place on themselves (Target = the form).</summary>
    public class GcZoom : Component
    {
        public GcZoom(IContainer container)
        {
            container?.Add(this);
        }

        public Control Target { get; set; }

        public bool AllowMouseWheelZoom { get; set; }

        public bool AllowResizeByZoom { get; set; }

        public bool KeepAspectRatio { get; set; }

        public float ZoomSnapDistance { get; set; }

        public InnerPanelLayoutMode InnerPanelLayoutMode { get; set; }

        public ScrollIndicatorMode ScrollIndicatorMode { get; set; }

        public ZoomPreviewMode ZoomPreviewMode { get; set; }

        public List<ZoomPolicy> ZoomPolicies { get; } = new List<ZoomPolicy>();
    }
}
