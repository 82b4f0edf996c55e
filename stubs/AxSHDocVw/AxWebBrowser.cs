// Stand-in for AxSHDocVw.AxWebBrowser, the ActiveX wrapper of the Windows web browser engine, which
// doesn't exist on Mono. It renders no page: it shows the address it was last sent to.
using System.ComponentModel;
using System.Windows.Forms;

namespace AxSHDocVw
{
    public class AxWebBrowser : Label, ISupportInitialize
    {
        public ContainerControl ContainingControl { get; set; }

        public AxHost.State OcxState { get; set; }

        public bool Silent { get; set; }

        public void Navigate(string URL)
        {
            Text = URL;
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
