// Stands in for AxSHDocVw.AxWebBrowser (the ActiveX web browser control wrapped for Windows Forms).
// There is no COM here: this is Windows Forms' own WebBrowser control with the members that
// FRM_WebBrowser and its designer call (Navigate2, OcxState, Enabled, BeginInit/EndInit).
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxSHDocVw
{
    public class AxWebBrowser : WebBrowser, ISupportInitialize
    {
        // The saved ActiveX state from the form's resources; a WebBrowser has none to restore.
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        // WebBrowserBase refuses Enabled; the ActiveX wrapper took it like any control.
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public new bool Enabled
        {
            get { return ((Control)this).Enabled; }
            set { ((Control)this).Enabled = value; }
        }

        public void Navigate2(object URL)
        {
            Navigate(Convert.ToString(URL));
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
