/*
 * Wraps a hosted ActiveX graph control as a Windows Forms control, passing each property, method
 * and event through to the COM object. AttachInterfaces stores the created object in ocx; every
 * member except Enabled then checks ocx and throws InvalidActiveXStateException while it is still
 * null. Colours, fonts and pictures are converted between .NET types and their OLE forms on each
 * get and set; every other value passes through unchanged. CreateSink relies on ocx already being
 * set: it connects a multicaster to the control's event interface, and that multicaster calls the
 * internal Raise methods, which fire the public events. DetachSink ends that connection.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxNTGRAPHLib
{
    /// <summary>
    /// This GUID and the string passed to the base constructor must name the same COM class,
    /// because AxHost creates the control from the CLSID it is given; changing one without the
    /// other breaks creation.
    /// </summary>
    [AxHost.ClsidAttribute("{c9fe01c2-2746-479b-96ab-e0be9931b018}")]
    [DefaultEvent("CursorPosition")]
    [DesignTimeVisible(true)]
    public class AxNTGraph : AxHost
    {
        /// <summary>
        /// Typed view of the hosted control. It stays null until AttachInterfaces casts the object
        /// from GetOcx, and stays null if that cast fails, so any member below other than Enabled
        /// then throws InvalidActiveXStateException.
        /// </summary>
        private NTGRAPHLib._DNTGraph ocx;
        /// <summary>
        /// Sink object given to the COM connection point. It is built with this instance so that,
        /// when the control fires an event, it can reach the internal Raise methods below.
        /// </summary>
        private AxNTGraphEventMulticaster eventMulticaster;
        /// <summary>
        /// Handle to the event connection made in CreateSink; calling Disconnect on it in
        /// DetachSink stops event delivery. It remains null if CreateSink throws before the
        /// assignment completes.
        /// </summary>
        private ConnectionPointCookie cookie;
        /// <summary>
        /// The string passed to the base constructor is the CLSID AxHost uses to create the
        /// control. It must match the ClsidAttribute on the class, so change the two together.
        /// </summary>
        public AxNTGraph()
            : base("c9fe01c2-2746-479b-96ab-e0be9931b018")
        {
            // Routes the designer's About request to AboutBox. That method forwards to the
            // control, so it throws if no control is attached yet.
            this.SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(this.AboutBox));
        }

        /// <summary>
        /// -520 is the standard OLE stock DISPID for Appearance. Hidden stops the Windows Forms
        /// designer from writing an assignment for this property into generated code, and the same
        /// attribute sits on every wrapped property below.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(-520)]
        public virtual short Appearance
        {
            get
            {
                // Before AttachInterfaces has run, a read fails here with PropertyGet and a write
                // fails with PropertySet, so the exception shows which direction was tried and on
                // which member.
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The value is a short, so a number the control keeps outside -32768..32767 cannot
                // come back through this wrapper.
                return this.ocx.Appearance;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Appearance = value;
            }
        }

        /// <summary>
        /// -518 is the stock DISPID for Caption. The string goes straight to the control; the
        /// wrapper checks neither null nor length.
        /// </summary>
        [DispId(-518)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string Caption
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Caption", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Caption;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Caption", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Caption = value;
            }
        }

        /// <summary>
        /// -514 is the stock DISPID for Enabled. This property overrides Control.Enabled, so it has
        /// to work before the control exists; for that reason it falls back to the base value
        /// instead of throwing.
        /// </summary>
        [DispId(-514)]
        [Browsable(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override bool Enabled
        {
            get
            {
                // The live control is read only when ocx is set and PropsValid reports its
                // properties usable. In every other case, including a null ocx, the Windows Forms
                // value from base.Enabled is returned.
                if ((this.ocx != null) && this.PropsValid())
                {
                    return this.ocx.Enabled;
                }
                return base.Enabled;
            }
            set
            {
                // The base value is written first, so Windows Forms keeps the setting even without
                // a control. For example, setting false before creation changes only base.Enabled,
                // and the control learns of it only through later code.
                base.Enabled = value;
                if (this.ocx != null)
                {
                    this.ocx.Enabled = value;
                }
            }
        }

        /// <summary>
        /// ComAliasName records that the COM side holds this colour as a 32-bit unsigned OLE_COLOR,
        /// while callers see System.Drawing.Color.
        /// </summary>
        [DispId(1)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("System.UInt32")]
        public virtual Color AxisColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AxisColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The OLE_COLOR is laid out as 0x00BBGGRR. For example, 0x000000FF comes back as a
                // colour with red 255, green 0 and blue 0.
                return AxHost.GetColorFromOleColor(this.ocx.AxisColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AxisColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // This is the same conversion in reverse. Color.FromArgb(255, 0, 0) becomes
                // 0x000000FF; the alpha channel has no place in an OLE_COLOR and is dropped.
                this.ocx.AxisColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// Converted the same way as AxisColor, through OLE_COLOR on each get and set; the wrapper
        /// caches nothing, so every read asks the control.
        /// </summary>
        [DispId(2)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("System.UInt32")]
        public virtual Color GridColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("GridColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.GridColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("GridColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GridColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// Converted through OLE_COLOR like the other colours. A colour read back may not compare
        /// equal to the one set if its alpha was below 255, because alpha is lost on the way in.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(3)]
        [ComAliasName("System.UInt32")]
        public virtual Color LabelColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("LabelColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.LabelColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("LabelColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LabelColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// Converted through OLE_COLOR. Its DISPID is 4, one above LabelColor; the numbers must
        /// match the control's type library, not their order in this class.
        /// </summary>
        [DispId(4)]
        [ComAliasName("System.UInt32")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual Color CursorColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CursorColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.CursorColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CursorColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CursorColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// On the COM side fonts are stdole.StdFont objects. The getter turns the control's font
        /// into a System.Drawing.Font, and the setter turns a System.Drawing.Font into an OLE font.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(43)]
        [ComAliasName("stdole.StdFont")]
        public virtual Font LabelFont
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("LabelFont", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // A new Font is built from the control's font on each read, so changing the
                // returned object does not change the control; assign the property to apply a
                // change.
                return AxHost.GetFontFromIFont(this.ocx.LabelFont);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("LabelFont", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The explicit cast to stdole.StdFont throws InvalidCastException at run time if
                // the object returned by GetIFontFromFont cannot be viewed as that type.
                this.ocx.LabelFont = (stdole.StdFont)AxHost.GetIFontFromFont(value);
            }
        }

        /// <summary>
        /// Handled like LabelFont: converted to System.Drawing.Font on reads and cast to
        /// stdole.StdFont on writes.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(44)]
        [ComAliasName("stdole.StdFont")]
        public virtual Font TickFont
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("TickFont", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetFontFromIFont(this.ocx.TickFont);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("TickFont", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TickFont = (stdole.StdFont)AxHost.GetIFontFromFont(value);
            }
        }

        /// <summary>
        /// Handled like LabelFont. The DISPIDs 43 to 46 of the four font properties follow one
        /// another in the type library.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(45)]
        [ComAliasName("stdole.StdFont")]
        public virtual Font TitleFont
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("TitleFont", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetFontFromIFont(this.ocx.TitleFont);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("TitleFont", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TitleFont = (stdole.StdFont)AxHost.GetIFontFromFont(value);
            }
        }

        /// <summary>
        /// Handled like the other three fonts. Assign a whole Font to apply a change, because edits
        /// made to a returned Font never reach the control.
        /// </summary>
        [ComAliasName("stdole.StdFont")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(46)]
        public virtual Font IdentFont
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("IdentFont", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetFontFromIFont(this.ocx.IdentFont);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("IdentFont", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.IdentFont = (stdole.StdFont)AxHost.GetIFontFromFont(value);
            }
        }

        /// <summary>
        /// Declared as short to match the COM signature. An int argument needs an explicit cast,
        /// and the wrapper forwards any value, including zero or a negative number, without
        /// checking.
        /// </summary>
        [DispId(5)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short XGridNumber
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("XGridNumber", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.XGridNumber;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("XGridNumber", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.XGridNumber = value;
            }
        }

        /// <summary>
        /// Same short pass-through as XGridNumber. The wrapper checks no range and sends the value
        /// unchanged.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(6)]
        public virtual short YGridNumber
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("YGridNumber", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.YGridNumber;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("YGridNumber", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.YGridNumber = value;
            }
        }

        /// <summary>
        /// A plain bool forwarded in both directions. As with every member except Enabled, using it
        /// before the control is attached throws.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(7)]
        public virtual bool ShowGrid
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ShowGrid", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowGrid;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ShowGrid", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowGrid = value;
            }
        }

        /// <summary>
        /// The string is forwarded unchanged, and so is null, since the wrapper does not check it.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(8)]
        public virtual string XLabel
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("XLabel", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.XLabel;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("XLabel", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.XLabel = value;
            }
        }

        /// <summary>
        /// Handled like XLabel: the string is forwarded unchanged with no null check.
        /// </summary>
        [DispId(9)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string YLabel
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("YLabel", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.YLabel;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("YLabel", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.YLabel = value;
            }
        }

        /// <summary>
        /// Converted through OLE_COLOR like the other colours. It is a single property with no
        /// element argument, so which element it touches depends wholly on the control.
        /// </summary>
        [ComAliasName("System.UInt32")]
        [DispId(10)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual Color ElementLineColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementLineColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.ElementLineColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementLineColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ElementLineColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// Converted through OLE_COLOR; alpha is dropped on writes, as for every colour here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(11)]
        [ComAliasName("System.UInt32")]
        public virtual Color ElementPointColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementPointColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.ElementPointColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementPointColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ElementPointColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// The enum comes from the type library. Because a C# enum can hold any value of its
        /// underlying type, an undefined value such as (LineType)99 still reaches the control
        /// unchecked.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(12)]
        public virtual NTGRAPHLib.LineType ElementLinetype
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementLinetype", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ElementLinetype;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementLinetype", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ElementLinetype = value;
            }
        }

        /// <summary>
        /// This is an int, unlike most counters here, which are short. Values are forwarded without
        /// a range check.
        /// </summary>
        [DispId(13)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ElementWidth
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementWidth", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ElementWidth;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementWidth", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ElementWidth = value;
            }
        }

        /// <summary>
        /// Another type-library enum, forwarded unchanged; any cast integer reaches the control,
        /// just as with ElementLinetype.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(14)]
        public virtual NTGRAPHLib.SymbolType ElementPointSymbol
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementPointSymbol", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ElementPointSymbol;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementPointSymbol", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ElementPointSymbol = value;
            }
        }

        /// <summary>
        /// A plain bool forwarded in both directions.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(15)]
        public virtual bool ElementSolidPoint
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementSolidPoint", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ElementSolidPoint;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementSolidPoint", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ElementSolidPoint = value;
            }
        }

        /// <summary>
        /// A plain bool forwarded in both directions. Like the other Element properties it has no
        /// element argument.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(16)]
        public virtual bool ElementShow
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementShow", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ElementShow;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementShow", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ElementShow = value;
            }
        }

        /// <summary>
        /// The TrackModeState enum is forwarded unchanged. The TrackModeChanged event below comes
        /// from the control; the setter here raises nothing itself.
        /// </summary>
        [DispId(47)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual NTGRAPHLib.TrackModeState TrackMode
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("TrackMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TrackMode;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("TrackMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TrackMode = value;
            }
        }

        /// <summary>
        /// The string is forwarded unchanged, and so is null.
        /// </summary>
        [DispId(17)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string ElementName
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementName", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ElementName;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementName", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ElementName = value;
            }
        }

        /// <summary>
        /// A plain bool forwarded in both directions.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(18)]
        public virtual bool ElementIdentify
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementIdentify", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ElementIdentify;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementIdentify", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ElementIdentify = value;
            }
        }

        /// <summary>
        /// A plain bool forwarded to the control. Any effect it has on range or drawing lies
        /// entirely in the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(19)]
        public virtual bool XLog
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("XLog", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.XLog;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("XLog", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.XLog = value;
            }
        }

        /// <summary>
        /// Handled like XLog: a bool passed straight through.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(20)]
        public virtual bool YLog
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("YLog", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.YLog;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("YLog", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.YLog = value;
            }
        }
        /// <summary>
        /// Pictures travel as stdole.StdPicture. The getter converts the control's picture to an
        /// Image, and the setter converts an Image into an OLE picture.
        /// </summary>
        [DispId(48)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("stdole.StdPicture")]
        public virtual Image ControlFramePicture
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ControlFramePicture", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The Image is built on each read, so drawing on the returned Image does not
                // change the control.
                return AxHost.GetPictureFromIPicture(this.ocx.ControlFramePicture);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ControlFramePicture", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // As with fonts, the explicit cast throws InvalidCastException if the object
                // returned by GetIPictureFromPicture cannot be viewed as stdole.StdPicture.
                this.ocx.ControlFramePicture = (stdole.StdPicture)AxHost.GetIPictureFromPicture(value);
            }
        }

        /// <summary>
        /// Converted the same way as ControlFramePicture, between Image and stdole.StdPicture.
        /// </summary>
        [DispId(49)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("stdole.StdPicture")]
        public virtual Image PlotAreaPicture
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("PlotAreaPicture", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetPictureFromIPicture(this.ocx.PlotAreaPicture);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("PlotAreaPicture", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PlotAreaPicture = (stdole.StdPicture)AxHost.GetIPictureFromPicture(value);
            }
        }

        /// <summary>
        /// Converted through OLE_COLOR like the other colours.
        /// </summary>
        [ComAliasName("System.UInt32")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(21)]
        public virtual Color ControlFrameColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ControlFrameColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.ControlFrameColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ControlFrameColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ControlFrameColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// Converted through OLE_COLOR like the other colours.
        /// </summary>
        [DispId(22)]
        [ComAliasName("System.UInt32")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual Color PlotAreaColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("PlotAreaColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.PlotAreaColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("PlotAreaColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PlotAreaColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// The property shares its name with its enum type, so the type is written with the
        /// NTGRAPHLib prefix to keep the declaration unambiguous.
        /// </summary>
        [DispId(23)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual NTGRAPHLib.FrameStyle FrameStyle
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FrameStyle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FrameStyle;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FrameStyle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FrameStyle = value;
            }
        }

        /// <summary>
        /// The string is forwarded unchanged. Like every Anno property it takes no index, so which
        /// annotation it touches is up to the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(24)]
        public virtual string AnnoLabelCaption
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoLabelCaption", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AnnoLabelCaption;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoLabelCaption", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AnnoLabelCaption = value;
            }
        }

        /// <summary>
        /// A double forwarded unchanged; the wrapper does no unit conversion or clamping.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(25)]
        public virtual double AnnoLabelX
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoLabelX", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AnnoLabelX;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoLabelX", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AnnoLabelX = value;
            }
        }

        /// <summary>
        /// Handled like AnnoLabelX: a double forwarded unchanged.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(26)]
        public virtual double AnnoLabelY
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoLabelY", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AnnoLabelY;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoLabelY", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AnnoLabelY = value;
            }
        }

        /// <summary>
        /// Converted through OLE_COLOR like the other colours.
        /// </summary>
        [DispId(27)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("System.UInt32")]
        public virtual Color AnnoLabelColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoLabelColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.AnnoLabelColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoLabelColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AnnoLabelColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// A plain bool forwarded in both directions.
        /// </summary>
        [DispId(28)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool AnnoLabelHorizontal
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoLabelHorizontal", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AnnoLabelHorizontal;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoLabelHorizontal", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AnnoLabelHorizontal = value;
            }
        }

        /// <summary>
        /// A short forwarded unchanged. Its meaning is left to the control, and the wrapper checks
        /// it against nothing, not even AnnoCount.
        /// </summary>
        [DispId(29)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short Annotation
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Annotation", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Annotation;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Annotation", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Annotation = value;
            }
        }

        /// <summary>
        /// A plain bool forwarded in both directions.
        /// </summary>
        [DispId(30)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool AnnoVisible
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoVisible", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AnnoVisible;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoVisible", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AnnoVisible = value;
            }
        }

        /// <summary>
        /// This count also has a setter that forwards to the control. The wrapper itself adds and
        /// removes nothing; only AddAnnotation and DeleteAnnotation call the control's own add and
        /// delete.
        /// </summary>
        [DispId(50)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short AnnoCount
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AnnoCount;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoCount", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AnnoCount = value;
            }
        }

        /// <summary>
        /// A short forwarded unchanged. The methods below that take an elementID pass that argument
        /// themselves and do not read this property.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(31)]
        public virtual short Element
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Element", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Element;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Element", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Element = value;
            }
        }

        /// <summary>
        /// A settable short, like AnnoCount. The wrapper passes the value on and keeps no count of
        /// its own.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(51)]
        public virtual short ElementCount
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ElementCount;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ElementCount", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ElementCount = value;
            }
        }

        /// <summary>
        /// Converted through OLE_COLOR like the other colours.
        /// </summary>
        [ComAliasName("System.UInt32")]
        [DispId(32)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual Color AnnoLabelBkColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoLabelBkColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.AnnoLabelBkColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AnnoLabelBkColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AnnoLabelBkColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// A settable short, forwarded unchanged like the other counts.
        /// </summary>
        [DispId(52)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short CursorCount
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CursorCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CursorCount;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CursorCount", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CursorCount = value;
            }
        }

        /// <summary>
        /// This is exposed as CtlCursor because a short-typed Cursor here would hide
        /// Control.Cursor. The exception text uses CtlCursor, while the call goes to the COM member
        /// Cursor.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(33)]
        public virtual short CtlCursor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CtlCursor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The COM property is named Cursor; only the wrapper name differs.
                return this.ocx.Cursor;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CtlCursor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Cursor = value;
            }
        }

        /// <summary>
        /// A double forwarded unchanged.
        /// </summary>
        [DispId(34)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double CursorX
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CursorX", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CursorX;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CursorX", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CursorX = value;
            }
        }

        /// <summary>
        /// Handled like CursorX: a double forwarded unchanged.
        /// </summary>
        [DispId(35)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double CursorY
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CursorY", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CursorY;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CursorY", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CursorY = value;
            }
        }

        /// <summary>
        /// A short forwarded unchanged; the wrapper checks no range.
        /// </summary>
        [DispId(36)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short CursorStyle
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CursorStyle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CursorStyle;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CursorStyle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CursorStyle = value;
            }
        }

        /// <summary>
        /// A plain bool forwarded in both directions.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(37)]
        public virtual bool CursorVisible
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CursorVisible", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CursorVisible;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CursorVisible", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CursorVisible = value;
            }
        }

        /// <summary>
        /// A short forwarded unchanged; the wrapper checks no range.
        /// </summary>
        [DispId(38)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short CursorMode
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CursorMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CursorMode;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CursorMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CursorMode = value;
            }
        }

        /// <summary>
        /// The string is handed to the control unchanged; the wrapper neither parses nor checks it.
        /// </summary>
        [DispId(39)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string FormatAxisBottom
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FormatAxisBottom", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FormatAxisBottom;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FormatAxisBottom", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FormatAxisBottom = value;
            }
        }

        /// <summary>
        /// Handled like FormatAxisBottom: the string goes through unparsed.
        /// </summary>
        [DispId(40)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string FormatAxisLeft
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FormatAxisLeft", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FormatAxisLeft;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FormatAxisLeft", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FormatAxisLeft = value;
            }
        }

        /// <summary>
        /// A plain bool forwarded in both directions.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(41)]
        public virtual bool YTime
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("YTime", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.YTime;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("YTime", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.YTime = value;
            }
        }

        /// <summary>
        /// A plain bool forwarded in both directions.
        /// </summary>
        [DispId(42)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool XTime
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("XTime", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.XTime;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("XTime", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.XTime = value;
            }
        }

        /// <summary>
        /// Methods report MethodInvoke as the invoke kind when no control is attached. The id is
        /// forwarded without a range check; the wrapper does not compare it with AnnoCount.
        /// </summary>
        public virtual void DeleteAnnotation(short annoID)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DeleteAnnotation", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DeleteAnnotation(annoID);
        }

        /// <summary>
        /// This takes no arguments and returns nothing, so the wrapper cannot tell callers which
        /// cursor was added; read CursorCount afterwards if that is needed.
        /// </summary>
        public virtual void AddCursor()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("AddCursor", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AddCursor();
        }

        /// <summary>
        /// The id is forwarded without a range check against CursorCount.
        /// </summary>
        public virtual void DeleteCursor(short cursorID)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DeleteCursor", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DeleteCursor(cursorID);
        }

        /// <summary>
        /// This is reached both by direct calls and by the delegate set in the constructor, so a
        /// designer About request made before creation throws too.
        /// </summary>
        public virtual void AboutBox()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }

        /// <summary>
        /// The four doubles go to the control in the order xmin, xmax, ymin, ymax, e.g. SetRange(0,
        /// 10, -1, 1). The wrapper does not check that each minimum is below its maximum.
        /// </summary>
        public virtual void SetRange(double xmin, double xmax, double ymin, double ymax)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SetRange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetRange(xmin, xmax, ymin, ymax);
        }

        /// <summary>
        /// This takes no arguments; any range it sets is worked out inside the control.
        /// </summary>
        public virtual void AutoRange()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("AutoRange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AutoRange();
        }

        /// <summary>
        /// The call goes straight to the control; the wrapper does not touch the Windows Forms
        /// Clipboard class.
        /// </summary>
        public virtual void CopyToClipboard()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("CopyToClipboard", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CopyToClipboard();
        }

        /// <summary>
        /// The call goes straight to the control; the wrapper offers no PrintDocument or dialog of
        /// its own.
        /// </summary>
        public virtual void PrintGraph()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("PrintGraph", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PrintGraph();
        }

        /// <summary>
        /// Like AddCursor, this returns nothing, so the wrapper cannot tell which element was
        /// added.
        /// </summary>
        public virtual void AddElement()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("AddElement", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AddElement();
        }

        /// <summary>
        /// The id is forwarded without a range check against ElementCount.
        /// </summary>
        public virtual void DeleteElement(short elementID)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DeleteElement", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DeleteElement(elementID);
        }

        /// <summary>
        /// The call goes straight to the control; the wrapper keeps no copy of plotted data that
        /// would also need clearing.
        /// </summary>
        public virtual void ClearGraph()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("ClearGraph", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ClearGraph();
        }

        /// <summary>
        /// Interop turns a COM property that takes parameters into get_ and set_ methods, because
        /// C# cannot declare named indexed properties. Index comes first and elementID second, e.g.
        /// get_ElementXValue(3, 0).
        /// </summary>
        public virtual double get_ElementXValue(int index, short elementID)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("get_ElementXValue", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_ElementXValue(index, elementID);
        }

        /// <summary>
        /// The new value, param0, comes last, after index and elementID, e.g. set_ElementXValue(3,
        /// 0, 2.5).
        /// </summary>
        public virtual void set_ElementXValue(int index, short elementID, double param0)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("set_ElementXValue", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_ElementXValue(index, elementID, param0);
        }

        /// <summary>
        /// Same argument order as get_ElementXValue: index, then elementID.
        /// </summary>
        public virtual double get_ElementYValue(int index, short elementID)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("get_ElementYValue", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_ElementYValue(index, elementID);
        }

        /// <summary>
        /// Same argument order as set_ElementXValue, with the new value last.
        /// </summary>
        public virtual void set_ElementYValue(int index, short elementID, double param0)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("set_ElementYValue", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_ElementYValue(index, elementID, param0);
        }

        /// <summary>
        /// x and y are sent with their element id, e.g. PlotXY(1.5, 2.0, 0). The wrapper checks
        /// neither that the element exists nor that the values are finite.
        /// </summary>
        public virtual void PlotXY(double x, double y, short elementID)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("PlotXY", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PlotXY(x, y, elementID);
        }

        /// <summary>
        /// Only a y value and an element id are sent; this wrapper supplies no x value.
        /// </summary>
        public virtual void PlotY(double y, short elementID)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("PlotY", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PlotY(y, elementID);
        }

        /// <summary>
        /// This asks the control to show its own properties UI. It has nothing to do with the
        /// Windows Forms PropertyGrid.
        /// </summary>
        public virtual void ShowProperties()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("ShowProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ShowProperties();
        }

        /// <summary>
        /// The file name is passed unchanged. The wrapper checks no path, extension or null.
        /// </summary>
        public virtual void SaveAs(string szFilename)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SaveAs", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SaveAs(szFilename);
        }

        /// <summary>
        /// Like the other Add methods, this returns nothing; check AnnoCount afterwards if the
        /// result matters.
        /// </summary>
        public virtual void AddAnnotation()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("AddAnnotation", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AddAnnotation();
        }

        /// <summary>
        /// The handler and argument types are defined elsewhere in this library. DefaultEvent on
        /// the class makes this the event the designer wires up on double-click.
        /// </summary>
        public event _DNTGraphEvents_CursorPositionEventHandler CursorPosition;

        /// <summary>
        /// Internal, so code outside this assembly cannot fire the event. It is called through the
        /// multicaster that CreateSink registers with the control.
        /// </summary>
        internal void RaiseOnCursorPosition(object sender, _DNTGraphEvents_CursorPositionEvent e)
        {
            // The null check matters because invoking an event with no subscribers would throw
            // NullReferenceException, and that exception would come back into the COM event
            // callback.
            if (CursorPosition != null)
            {
                CursorPosition(sender, e);
            }
        }

        /// <summary>
        /// Raised the same way as CursorPosition: the multicaster calls the internal method, which
        /// fires the event.
        /// </summary>
        public event _DNTGraphEvents_TrackModeChangedEventHandler TrackModeChanged;

        /// <summary>
        /// The sender and event object are passed to subscribers exactly as the multicaster
        /// provides them.
        /// </summary>
        internal void RaiseOnTrackModeChanged(object sender, _DNTGraphEvents_TrackModeChangedEvent e)
        {
            if (TrackModeChanged != null)
            {
                TrackModeChanged(sender, e);
            }
        }

        /// <summary>
        /// It is named ClickEvent so that it does not hide the inherited Control.Click. It carries
        /// plain EventArgs, so subscribers get no position or button data.
        /// </summary>
        public event EventHandler ClickEvent;

        /// <summary>
        /// This has the same null guard as the other Raise methods; with no subscribers the call
        /// does nothing.
        /// </summary>
        internal void RaiseOnClickEvent(object sender, EventArgs e)
        {
            if (ClickEvent != null)
            {
                ClickEvent(sender, e);
            }
        }

        /// <summary>
        /// This relies on AttachInterfaces having set ocx already, because the connection is made
        /// on that object.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                // The multicaster gets this instance so that its COM event callbacks can call the
                // Raise methods above.
                eventMulticaster = new AxNTGraphEventMulticaster(this);
                // This connects the multicaster to the control's connection point for the
                // _DNTGraphEvents interface; from here on, events fired by the control reach the
                // handlers above.
                cookie = new ConnectionPointCookie(ocx, eventMulticaster, typeof(NTGRAPHLib._DNTGraphEvents));
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Any exception is swallowed, so teardown goes on even if the connection was never made.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                // If CreateSink failed, cookie is null here; the resulting NullReferenceException
                // is caught by the empty handler below.
                cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Any exception is swallowed, so a control that does not support the expected interface
        /// leaves ocx null. Each wrapped member then throws InvalidActiveXStateException when it is
        /// used.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // The cast to the dispatch interface is what sets ocx. CreateSink and every
                // property and method in this class depend on it.
                ocx = (NTGRAPHLib._DNTGraph)this.GetOcx();
            }
            catch (Exception)
            {
            }
        }
    }
}
