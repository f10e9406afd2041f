// Stands in for System.Windows.Forms.AxHost, the ActiveX hosting that AxNTGraph derives from:
// Mono's AxHost cannot create ActiveX controls. Inside namespace AxNTGRAPHLib this class is found
// before System.Windows.Forms.AxHost, so AxNTGraph.cs builds on it unchanged. It hosts the
// NTGraphChart stand-in as the control's "ActiveX object". Built into 003 only off Windows.
namespace AxNTGRAPHLib
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    public class AxHost : Control, ISupportInitialize
    {
        [AttributeUsage(AttributeTargets.Class, Inherited = false)]
        public sealed class ClsidAttribute : Attribute
        {
            private readonly string val;

            public ClsidAttribute(string clsid)
            {
                this.val = clsid;
            }

            public string Value
            {
                get { return this.val; }
            }
        }

        public enum ActiveXInvokeKind
        {
            MethodInvoke,
            PropertyGet,
            PropertySet
        }

        public class InvalidActiveXStateException : Exception
        {
            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base("The ActiveX control is not created, so " + name + " (" + kind + ") cannot be used.")
            {
            }
        }

        public delegate void AboutBoxDelegate();

        /// <summary>
        /// Advises the sink on the hosted chart's outgoing events until Disconnect.
        /// </summary>
        public class ConnectionPointCookie
        {
            private NTGraphChart source;
            private NTGRAPHLib._DNTGraphEvents sink;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                this.source = (NTGraphChart)source;
                this.sink = (NTGRAPHLib._DNTGraphEvents)sink;
                this.source.Sinks.Add(this.sink);
            }

            public void Disconnect()
            {
                if (this.source != null)
                {
                    this.source.Sinks.Remove(this.sink);
                    this.source = null;
                }
            }
        }

        private object ocx;
        private bool initializing;
        private AboutBoxDelegate aboutBoxDelegate;

        /// <summary>
        /// The CLSID names the NTGraph control, the only one this stand-in hosts.
        /// </summary>
        public AxHost(string clsid)
        {
        }

        /// <summary>
        /// The persisted state the designer assigns; the stand-in chart starts from its defaults.
        /// </summary>
        [Browsable(false)]
        public System.Windows.Forms.AxHost.State OcxState { get; set; }

        public new virtual bool Enabled
        {
            get { return base.Enabled; }
            set { base.Enabled = value; }
        }

        public object GetOcx()
        {
            return this.ocx;
        }

        protected void SetAboutBoxDelegate(AboutBoxDelegate d)
        {
            this.aboutBoxDelegate = d;
        }

        public void ShowAboutBox()
        {
            if (this.aboutBoxDelegate != null)
            {
                this.aboutBoxDelegate();
            }
        }

        protected bool PropsValid()
        {
            return !this.initializing;
        }

        protected virtual void AttachInterfaces()
        {
        }

        protected virtual void CreateSink()
        {
        }

        protected virtual void DetachSink()
        {
        }

        void ISupportInitialize.BeginInit()
        {
            this.initializing = true;
        }

        void ISupportInitialize.EndInit()
        {
            this.initializing = false;
            this.CreateOcx();
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            this.CreateOcx();
            base.OnHandleCreated(e);
        }

        /// <summary>
        /// Creates the control once, as AxHost does at the end of initialisation (or at the handle,
        /// for a host made without BeginInit/EndInit), then attaches and connects the sink.
        /// </summary>
        private void CreateOcx()
        {
            if (this.ocx != null)
            {
                return;
            }
            NTGraphChart chart = new NTGraphChart();
            chart.Dock = DockStyle.Fill;
            this.Controls.Add(chart);
            this.ocx = chart;
            this.AttachInterfaces();
            this.CreateSink();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && this.ocx != null)
            {
                this.DetachSink();
                this.ocx = null;
            }
            base.Dispose(disposing);
        }

        protected static Color GetColorFromOleColor(uint color)
        {
            return ColorTranslator.FromOle((int)color);
        }

        protected static uint GetOleColorFromColor(Color color)
        {
            return (uint)ColorTranslator.ToOle(color);
        }

        // OLE fonts and pictures are COM objects, which this machine lacks; only "none" converts.
        protected static Font GetFontFromIFont(object font)
        {
            if (font == null)
            {
                return null;
            }
            throw new NotSupportedException("OLE fonts need COM.");
        }

        protected static object GetIFontFromFont(Font font)
        {
            if (font == null)
            {
                return null;
            }
            throw new NotSupportedException("OLE fonts need COM.");
        }

        protected static Image GetPictureFromIPicture(object picture)
        {
            if (picture == null)
            {
                return null;
            }
            throw new NotSupportedException("OLE pictures need COM.");
        }

        protected static object GetIPictureFromPicture(Image image)
        {
            if (image == null)
            {
                return null;
            }
            throw new NotSupportedException("OLE pictures need COM.");
        }
    }
}
