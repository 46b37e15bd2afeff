// Stand-in for the AxImage ActiveX control: a picture box that shows the JPEG it is handed.
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxAXIMAGELib
{
    public class AxAxImage : PictureBox
    {
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public AxAxImage() { SizeMode = PictureBoxSizeMode.Zoom; }

        // The image comes as a byte array, or wrapped in a VariantWrapper as for the ActiveX.
        public void SetJpgImage(object image)
        {
            var wrapper = image as VariantWrapper;
            var bytes = (byte[])(wrapper != null ? wrapper.WrappedObject : image);
            Image = Image.FromStream(new MemoryStream(bytes));
        }
    }
}
