using System;
using System.Windows.Forms;
using BRARERIX.Imaging;
using BRARERIX.Imaging.VCDHelpers;

namespace ASCOM.DMKCCD
{
    // The window the driver shows while connected: the camera's live view and its gain and brightness sliders.
    public class CameraPropertiesForm : Form
    {
        private ICImagingControl icImagingControl1;
        private TrackBar gainSlider;
        private TrackBar brightnessSlider;
        private VCDSimpleProperty vcdProp;

        public CameraPropertiesForm()
        {
            Panel sliders = new Panel();
            sliders.Dock = DockStyle.Bottom;
            sliders.Height = 90;
            gainSlider = AddSlider(sliders, "Gain", VCDIDs.VCDID_Gain, 0);
            brightnessSlider = AddSlider(sliders, "Brightness", VCDIDs.VCDID_Brightness, 45);

            icImagingControl1 = new ICImagingControl();
            icImagingControl1.Dock = DockStyle.Fill;

            Text = "DMKCCD Camera";
            ClientSize = new System.Drawing.Size(400, 390);
            Controls.Add(icImagingControl1);
            Controls.Add(sliders);
        }

        private TrackBar AddSlider(Panel panel, string name, string id, int top)
        {
            Label label = new Label();
            label.Text = name;
            label.SetBounds(8, top + 8, 80, 20);
            TrackBar slider = new TrackBar();
            slider.SetBounds(90, top, 300, 45);
            slider.TickStyle = TickStyle.None;
            slider.Tag = id;
            slider.Scroll += new EventHandler(slider_Scroll);
            panel.Controls.Add(label);
            panel.Controls.Add(slider);
            return slider;
        }

        public ICImagingControl GetImagingControl()
        {
            return icImagingControl1;
        }

        // Sets the sliders from the camera's range properties.
        public void InitSliders()
        {
            vcdProp = VCDSimpleModule.GetSimplePropertyContainer(icImagingControl1.VCDPropertyItems);
            foreach (TrackBar slider in new TrackBar[] { gainSlider, brightnessSlider })
            {
                string id = (string)slider.Tag;
                slider.SetRange(vcdProp.RangeMin(id), vcdProp.RangeMax(id));
                slider.Value = vcdProp.RangeValue[id];
            }
        }

        private void slider_Scroll(object sender, EventArgs e)
        {
            TrackBar slider = (TrackBar)sender;
            vcdProp.RangeValue[(string)slider.Tag] = slider.Value;
        }
    }
}
