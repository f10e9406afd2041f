/*
 * Declares the .NET side of a COM graph control: enums for its mode and style values, a dispatch
 * interface of properties and methods, an outgoing event interface, and a creatable class that
 * ties them together. Calls from managed code go through IDispatch using the DispId on each
 * member, so the DispId, not the member name, decides what the control runs. Events go the other
 * way: subscribing on the class makes the runtime build an event provider, which finds the
 * control's connection point, advises a new sink helper for each handler and keeps its cookie for
 * unadvising later. The provider's add, remove and Finalize methods share one lock and one list of
 * sinks, and the connection is dropped when the last sink in that list is removed.
 */
namespace NTGRAPHLib
{
    using System;
    using System.Collections;
    using System.Threading;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Runtime.CompilerServices;
    
    
    /// <summary>
    /// TrackModeState crosses COM as a plain integer, both in the TrackMode property and in the
    /// TrackModeChanged event. Each number here must equal the one the control uses. Renaming a
    /// member is harmless, but renumbering one changes what the control receives.
    /// </summary>
    [Guid("7F2E3118-D790-42AE-81C9-FA14B54FC817")]
    public enum TrackModeState
    {
        /// <summary>
        /// Zero is the value a default-initialised TrackModeState field holds, so a field that is
        /// never assigned passes None.
        /// </summary>
        None = 0,
        Track = 1,
        Zoom = 2,
        PanXY = 3,
        PanX = 4,
        PanY = 5,
    }
    
    /// <summary>
    /// LineType is read and written through ElementLinetype (DispId 12). Only the integer travels,
    /// and C# does not range-check enums, so a cast value outside 0..9 is still sent to the control
    /// unchanged.
    /// </summary>
    [Guid("865EDFD4-9E4D-4752-907A-033D45C1C7F5")]
    public enum LineType
    {
        Solid = 0,
        Dash = 1,
        Dot = 2,
        DashDot = 3,
        DashDotDot = 4,
        Null = 5,
        XYStep = 6,
        YXStep = 7,
        Bars = 8,
        Stick = 9,
    }
    
    /// <summary>
    /// SymbolType travels through ElementPointSymbol (DispId 14). Nosym sits at 0, so it is also
    /// what an unassigned field of this type holds.
    /// </summary>
    [Guid("A096E330-15BA-42C1-BD53-2C7E0B96CF77")]
    public enum SymbolType
    {
        Nosym = 0,
        Dots = 1,
        Rectangles = 2,
        Diamonds = 3,
        Asterisk = 4,
        DownTriangles = 5,
        UpTriangles = 6,
        LeftTriangles = 7,
        RightTriangles = 8,
    }
    
    /// <summary>
    /// FrameStyle values travel through the property of the same name (DispId 23). C# allows a
    /// member to share its type's name, so inside NTGraphClass the name still works as a type where
    /// a type is expected.
    /// </summary>
    [Guid("77D6CAFB-62A7-4916-A188-9A76D6194870")]
    public enum FrameStyle
    {
        Flat = 0,
        Scope = 1,
        Bitmap = 2,
    }
    
    /// <summary>
    /// The control calls these members on each advised sink by DispId, so these DispIds must match
    /// the ones the control fires, while the method names only need to match
    /// _DNTGraphEvents_SinkHelper. The event provider also uses this interface's GUID as the IID
    /// when it asks the control for its connection point.
    /// </summary>
    [ComImport()]
    [Guid("D59ADFE5-1B52-45D5-AE1D-8FA146152154")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DNTGraphEvents
    {
        
        /// <summary>
        /// Carries two doubles that the sink helper passes unchanged to the CursorPosition
        /// delegate. They are doubles like CursorX and CursorY.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CursorPosition(double X, double Y);
        
        /// <summary>
        /// The new state arrives as the integer value of a TrackModeState, so a number outside the
        /// enum still reaches the handler as a cast value.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void TrackModeChanged(TrackModeState lNewState);
        
        /// <summary>
        /// -600 lies in the negative DispId range that COM reserves for standard members, unlike
        /// the control's own 1 and 2 above. Click carries no arguments.
        /// </summary>
        [DispId(-600)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Click();
    }
    
    /// <summary>
    /// Every accessor and method here is sent through IDispatch::Invoke with its DispId. The get
    /// and set of one property share a DispId and differ only in the invoke flags. FHidden keeps
    /// the interface out of type-library browsers, and client code reaches it through NTGraph or
    /// NTGraphClass.
    /// </summary>
    [ComImport()]
    [Guid("AC90A107-78E8-4ED8-995A-3AE8BB3044A7")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DNTGraph
    {
        
        /// <summary>
        /// Appearance, Caption and Enabled use negative, reserved DispIds. Every property from
        /// AxisColor on is numbered from the control's own positive range.
        /// </summary>
        [DispId(-520)]
        short Appearance
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(-520)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(-520)]
            set;
        }
        
        /// <summary>
        /// Strings are marshalled as BSTR in both directions. For set, the runtime builds a BSTR
        /// from the managed string. For get, it turns the returned BSTR into a new managed string.
        /// </summary>
        [DispId(-518)]
        string Caption
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(-518)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(-518)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Across IDispatch a bool is passed as a variant boolean, so the control sees its own true
        /// and false values rather than a .NET byte.
        /// </summary>
        [DispId(-514)]
        bool Enabled
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(-514)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(-514)]
            set;
        }
        
        /// <summary>
        /// Colours are uint values passed unchanged in both directions. ComAliasName only records a
        /// type name for tools and does not change how the value is marshalled.
        /// </summary>
        [DispId(1)]
        [ComAliasName("System.UInt32")]
        uint AxisColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(1)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(1)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        /// <summary>
        /// GridColor, LabelColor and CursorColor follow the same uint pattern as AxisColor and
        /// differ only in DispId, 2 to 4.
        /// </summary>
        [DispId(2)]
        [ComAliasName("System.UInt32")]
        uint GridColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(2)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(2)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        [DispId(3)]
        [ComAliasName("System.UInt32")]
        uint LabelColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(3)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(3)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        [DispId(4)]
        [ComAliasName("System.UInt32")]
        uint CursorColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(4)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(4)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        /// <summary>
        /// Fonts are stdole.StdFont objects passed as COM interface pointers
        /// (UnmanagedType.Interface), not as flattened values, so reading one yields a runtime
        /// callable wrapper.
        /// </summary>
        [DispId(43)]
        stdole.StdFont LabelFont
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(43)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(43)]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// TickFont uses DispId 44, between LabelFont at 43 and TitleFont at 45. These font DispIds
        /// are numbered apart from the colour and grid properties around them.
        /// </summary>
        [DispId(44)]
        stdole.StdFont TickFont
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(44)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(44)]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        [DispId(45)]
        stdole.StdFont TitleFont
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(45)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(45)]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// IdentFont closes the run of font properties, DispIds 43 to 46. All four share the same
        /// StdFont interface marshalling.
        /// </summary>
        [DispId(46)]
        stdole.StdFont IdentFont
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(46)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(46)]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// XGridNumber and YGridNumber are 16-bit shorts, so the managed side cannot express a
        /// count above 32767.
        /// </summary>
        [DispId(5)]
        short XGridNumber
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(5)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(5)]
            set;
        }
        
        [DispId(6)]
        short YGridNumber
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(6)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(6)]
            set;
        }
        
        /// <summary>
        /// ShowGrid is a bool under DispId 7, marshalled as a variant boolean like Enabled.
        /// </summary>
        [DispId(7)]
        bool ShowGrid
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(7)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(7)]
            set;
        }
        
        /// <summary>
        /// XLabel and YLabel (DispIds 8 and 9) are BSTR strings. Setting null sends a null BSTR
        /// rather than an empty one.
        /// </summary>
        [DispId(8)]
        string XLabel
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(8)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(8)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        [DispId(9)]
        string YLabel
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(9)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(9)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// The Element-prefixed properties from here on take no element argument. In contrast,
        /// PlotXY, PlotY and the X and Y value accessors below each take an explicit ElementID.
        /// </summary>
        [DispId(10)]
        [ComAliasName("System.UInt32")]
        uint ElementLineColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(10)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(10)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        [DispId(11)]
        [ComAliasName("System.UInt32")]
        uint ElementPointColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(11)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(11)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        /// <summary>
        /// Typed as LineType, so whatever integer the control returns comes back as that enum, even
        /// if it matches no named member.
        /// </summary>
        [DispId(12)]
        LineType ElementLinetype
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(12)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(12)]
            set;
        }
        
        /// <summary>
        /// ElementWidth is the one 32-bit int among the Element settings; the neighbouring counts
        /// and selectors are shorts.
        /// </summary>
        [DispId(13)]
        int ElementWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(13)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(13)]
            set;
        }
        
        /// <summary>
        /// Typed as SymbolType (DispId 14), so values round-trip as that enum's integers.
        /// </summary>
        [DispId(14)]
        SymbolType ElementPointSymbol
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(14)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(14)]
            set;
        }
        
        [DispId(15)]
        bool ElementSolidPoint
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(15)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(15)]
            set;
        }
        
        /// <summary>
        /// ElementShow, ElementSolidPoint and ElementIdentify (DispIds 15, 16 and 18) are plain
        /// bools.
        /// </summary>
        [DispId(16)]
        bool ElementShow
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(16)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(16)]
            set;
        }
        
        /// <summary>
        /// DispId 47 sits between 16 and 17 in declaration order. Binding is by DispId, so the
        /// numbers need not follow the order members are written in.
        /// </summary>
        [DispId(47)]
        TrackModeState TrackMode
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(47)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(47)]
            set;
        }
        
        /// <summary>
        /// ElementName is a BSTR string under DispId 17.
        /// </summary>
        [DispId(17)]
        string ElementName
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(17)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(17)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        [DispId(18)]
        bool ElementIdentify
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(18)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(18)]
            set;
        }
        
        /// <summary>
        /// XLog and YLog (DispIds 19 and 20) are bools with no extra parameters.
        /// </summary>
        [DispId(19)]
        bool XLog
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(19)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(19)]
            set;
        }
        
        [DispId(20)]
        bool YLog
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(20)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(20)]
            set;
        }
        
        /// <summary>
        /// Pictures are stdole.StdPicture objects passed as interface pointers, under DispIds 48
        /// and 49.
        /// </summary>
        [DispId(48)]
        stdole.StdPicture ControlFramePicture
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(48)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(48)]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        [DispId(49)]
        stdole.StdPicture PlotAreaPicture
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(49)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(49)]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// ControlFrameColor and PlotAreaColor (DispIds 21 and 22) use the same unconverted uint
        /// colour form as AxisColor.
        /// </summary>
        [DispId(21)]
        [ComAliasName("System.UInt32")]
        uint ControlFrameColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(21)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(21)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        [DispId(22)]
        [ComAliasName("System.UInt32")]
        uint PlotAreaColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(22)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(22)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        /// <summary>
        /// The property shares both its name and its enum type with FrameStyle, and is sent under
        /// DispId 23.
        /// </summary>
        [DispId(23)]
        FrameStyle FrameStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(23)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(23)]
            set;
        }
        
        /// <summary>
        /// The AnnoLabel properties (DispIds 24 to 28 and 32) take no annotation index. Annotation
        /// itself is a short under DispId 29.
        /// </summary>
        [DispId(24)]
        string AnnoLabelCaption
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(24)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(24)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// AnnoLabelX and AnnoLabelY are doubles, the same type that SetRange and PlotXY use for
        /// coordinates.
        /// </summary>
        [DispId(25)]
        double AnnoLabelX
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(25)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(25)]
            set;
        }
        
        [DispId(26)]
        double AnnoLabelY
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(26)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(26)]
            set;
        }
        
        [DispId(27)]
        [ComAliasName("System.UInt32")]
        uint AnnoLabelColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(27)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(27)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        [DispId(28)]
        bool AnnoLabelHorizontal
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(28)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(28)]
            set;
        }
        
        /// <summary>
        /// Annotation, AnnoCount, Element, ElementCount, Cursor and CursorCount are all shorts, so
        /// the ID and count values passed here stay within the 16-bit range.
        /// </summary>
        [DispId(29)]
        short Annotation
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(29)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(29)]
            set;
        }
        
        [DispId(30)]
        bool AnnoVisible
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(30)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(30)]
            set;
        }
        
        /// <summary>
        /// AnnoCount, ElementCount and CursorCount (DispIds 50 to 52) declare setters as well as
        /// getters. Writing them goes through the same Invoke path as any other property put.
        /// </summary>
        [DispId(50)]
        short AnnoCount
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(50)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(50)]
            set;
        }
        
        [DispId(31)]
        short Element
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(31)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(31)]
            set;
        }
        
        [DispId(51)]
        short ElementCount
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(51)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(51)]
            set;
        }
        
        /// <summary>
        /// AnnoLabelBkColor takes DispId 32, outside the 24 to 28 run of the other AnnoLabel
        /// properties.
        /// </summary>
        [DispId(32)]
        [ComAliasName("System.UInt32")]
        uint AnnoLabelBkColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(32)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(32)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        [DispId(52)]
        short CursorCount
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(52)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(52)]
            set;
        }
        
        /// <summary>
        /// Cursor is a short under DispId 33. DeleteCursor takes a short cursorID of the same
        /// width.
        /// </summary>
        [DispId(33)]
        short Cursor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(33)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(33)]
            set;
        }
        
        /// <summary>
        /// CursorX and CursorY are doubles, the same type as the two arguments of the
        /// CursorPosition event.
        /// </summary>
        [DispId(34)]
        double CursorX
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(34)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(34)]
            set;
        }
        
        [DispId(35)]
        double CursorY
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(35)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(35)]
            set;
        }
        
        /// <summary>
        /// CursorStyle and CursorMode are shorts rather than enums, so any 16-bit value is passed
        /// without checking.
        /// </summary>
        [DispId(36)]
        short CursorStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(36)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(36)]
            set;
        }
        
        [DispId(37)]
        bool CursorVisible
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(37)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(37)]
            set;
        }
        
        [DispId(38)]
        short CursorMode
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(38)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(38)]
            set;
        }
        
        /// <summary>
        /// FormatAxisBottom and FormatAxisLeft are BSTR strings (DispIds 39 and 40). They are
        /// passed through as text, with no format check on this side.
        /// </summary>
        [DispId(39)]
        string FormatAxisBottom
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(39)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(39)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        [DispId(40)]
        string FormatAxisLeft
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(40)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(40)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// YTime is declared before XTime, but binding uses DispIds 41 and 42, not this order.
        /// </summary>
        [DispId(41)]
        bool YTime
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(41)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(41)]
            set;
        }
        
        [DispId(42)]
        bool XTime
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(42)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(42)]
            set;
        }
        
        /// <summary>
        /// Four doubles are sent in the order xmin, xmax, ymin, ymax. Nothing here checks that a
        /// minimum is below its maximum.
        /// </summary>
        [DispId(53)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetRange(double xmin, double xmax, double ymin, double ymax);
        
        /// <summary>
        /// AutoRange, CopyToClipboard, PrintGraph and ClearGraph take no arguments. Each is a
        /// single Invoke with only its DispId.
        /// </summary>
        [DispId(54)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AutoRange();
        
        [DispId(55)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CopyToClipboard();
        
        [DispId(56)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void PrintGraph();
        
        /// <summary>
        /// AddElement takes nothing and returns nothing, so this call does not hand back the new
        /// element's ID.
        /// </summary>
        [DispId(57)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddElement();
        
        /// <summary>
        /// DeleteElement takes a 16-bit ElementID, the same width as the Element and ElementCount
        /// properties.
        /// </summary>
        [DispId(58)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DeleteElement(short ElementID);
        
        [DispId(59)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ClearGraph();
        
        /// <summary>
        /// get_ElementXValue and set_ElementXValue share DispId 68, like the getter and setter of
        /// an indexed property. The index is a 32-bit point position and ElementID a 16-bit element
        /// number; for example, get_ElementXValue(5, 0) asks for the X of point 5 in element 0.
        /// </summary>
        [DispId(68)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double get_ElementXValue(int index, short ElementID);
        
        /// <summary>
        /// The new value, p2, comes last, after both index arguments. set_ElementXValue(5, 0, 2.5)
        /// stores 2.5 as the X of point 5 in element 0.
        /// </summary>
        [DispId(68)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void set_ElementXValue(int index, short ElementID, double p2);
        
        /// <summary>
        /// DispId 69 pairs the Y getter and setter in the same way as 68 pairs the X ones, with the
        /// same argument order.
        /// </summary>
        [DispId(69)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double get_ElementYValue(int index, short ElementID);
        
        [DispId(69)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void set_ElementYValue(int index, short ElementID, double p2);
        
        /// <summary>
        /// PlotXY sends a point's X and Y together with an element ID, while PlotY sends only a Y
        /// for the given element.
        /// </summary>
        [DispId(60)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void PlotXY(double X, double Y, short ElementID);
        
        [DispId(61)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void PlotY(double Y, short ElementID);
        
        /// <summary>
        /// ShowProperties and AboutBox take no arguments. AboutBox uses the reserved DispId -552.
        /// </summary>
        [DispId(62)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowProperties();
        
        /// <summary>
        /// The filename is marshalled as a BSTR, and a null string is sent as a null BSTR.
        /// </summary>
        [DispId(63)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveAs([MarshalAs(UnmanagedType.BStr)] string szFilename);
        
        /// <summary>
        /// AddAnnotation and AddCursor take no arguments, like AddElement. Their Delete
        /// counterparts each take a short ID.
        /// </summary>
        [DispId(64)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddAnnotation();
        
        [DispId(65)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DeleteAnnotation(short annoID);
        
        [DispId(66)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddCursor();
        
        [DispId(67)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DeleteCursor(short cursorID);
        
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AboutBox();
    }
    
    /// <summary>
    /// Coclass interface: the name client code creates. It carries the default interface's GUID
    /// and adds the events of the source interface.
    /// </summary>
    [ComImport()]
    [Guid("AC90A107-78E8-4ED8-995A-3AE8BB3044A7")]
    [CoClass(typeof(NTGraphClass))]
    public interface NTGraph : _DNTGraph, _DNTGraphEvents_Event
    {
    }
    
    /// <summary>
    /// These delegates are marked ComVisible(false) because COM never sees them; they exist only on
    /// the managed side. Each one's parameters match the event method of the same name one-to-one,
    /// so the sink helper can forward its arguments unchanged.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DNTGraphEvents_CursorPositionEventHandler(double X, double Y);
    
    /// <summary>
    /// Receives the TrackModeState value from TrackModeChanged unchanged.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DNTGraphEvents_TrackModeChangedEventHandler(TrackModeState lNewState);
    
    /// <summary>
    /// Receives no arguments, matching Click at DispId -600.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DNTGraphEvents_ClickEventHandler();
    
    /// <summary>
    /// Managed events over the outgoing interface; the event provider connects each handler
    /// through the control's connection point.
    /// </summary>
    [ComEventInterface(typeof(_DNTGraphEvents), typeof(_DNTGraphEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DNTGraphEvents_Event
    {
        
        /// <summary>
        /// Subscribing through NTGraph or NTGraphClass leads the runtime to the provider type named
        /// in the ComEventInterface attribute. That provider handles each add and remove.
        /// </summary>
        event _DNTGraphEvents_CursorPositionEventHandler CursorPosition;
        
        event _DNTGraphEvents_TrackModeChangedEventHandler TrackModeChanged;
        
        event _DNTGraphEvents_ClickEventHandler Click;
    }
    
    /// <summary>
    /// Each sink helper is the object passed to Advise, and the control calls it through
    /// _DNTGraphEvents. ClassInterface None means COM sees only that implemented interface, not a
    /// generated class interface.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DNTGraphEvents_SinkHelper : _DNTGraphEvents
    {
        
        /// <summary>
        /// The provider sets at most one of these three delegate fields for each sink; the other
        /// two stay null.
        /// </summary>
        public _DNTGraphEvents_CursorPositionEventHandler m_CursorPositionDelegate;
        
        public _DNTGraphEvents_TrackModeChangedEventHandler m_TrackModeChangedDelegate;
        
        public _DNTGraphEvents_ClickEventHandler m_ClickDelegate;
        
        /// <summary>
        /// Holds the cookie Advise returned, which Unadvise needs to detach this sink. It stays 0
        /// until the provider copies the cookie in.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Every sink is advised on the same connection point, so each sink receives every event.
        /// Only the sink made for CursorPosition has this delegate set and forwards the call; with
        /// one CursorPosition sink and one Click sink, a cursor event reaches both, and only the
        /// first invokes a handler.
        /// </summary>
        public void CursorPosition(double x, double y)
        {
            if ((this.m_CursorPositionDelegate != null))
            {
                this.m_CursorPositionDelegate(x, y);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the new state only when this sink was created for TrackModeChanged; sinks made
        /// for the other events ignore the call.
        /// </summary>
        public void TrackModeChanged(TrackModeState newState)
        {
            if ((this.m_TrackModeChangedDelegate != null))
            {
                this.m_TrackModeChangedDelegate(newState);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the click only when this sink was created for Click; on every other sink, Click
        /// does nothing.
        /// </summary>
        public void Click()
        {
            if ((this.m_ClickDelegate != null))
            {
                this.m_ClickDelegate();
                return;
            }
        }
        
        /// <summary>
        /// The internal constructor means only code in this assembly creates sinks, namely the
        /// provider's add methods. They fill in the cookie and one delegate afterwards.
        /// </summary>
        internal _DNTGraphEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_CursorPositionDelegate = null;
            this.m_TrackModeChangedDelegate = null;
            this.m_ClickDelegate = null;
        }
    }
    
    internal sealed partial class _DNTGraphEvents_EventProvider : _DNTGraphEvents_Event, IDisposable
    {
        
        /// <summary>
        /// The control object, cast in the constructor. It is used only by Init to look up the
        /// connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// One list holds the sinks for all three events. It is null before the first add and again
        /// after the last sink is removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// A non-null value means the provider is connected. The add methods test it to decide
        /// whether to run Init, and Finalize tests it to decide whether there is anything to
        /// unadvise.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the connection point using the event interface's GUID, then creates the empty
        /// sink list. If FindConnectionPoint throws, the exception leaves the calling add method
        /// and the finally block there releases the lock.
        /// </summary>
        private void Init()
        {
            Guid tmpIID = typeof(_DNTGraphEvents).GUID;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpIID, out this.m_ConnectionPoint);
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        /// Locks the provider object itself. Every add, remove and Finalize takes this same lock,
        /// so two threads subscribing at once cannot both run Init or interleave their list
        /// changes.
        /// </summary>
        public void add_CursorPosition(_DNTGraphEvents_CursorPositionEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                // A new sink is created on every call, even for a delegate already subscribed.
                // Adding the same handler twice gives two sinks, two cookies and two calls per
                // event.
                _DNTGraphEvents_SinkHelper tmpSink = new _DNTGraphEvents_SinkHelper();
                int cookie = 0;
                // Advise registers the sink and returns its cookie. If Advise throws, the sink is
                // never added to the list and the list stays as it was.
                this.m_ConnectionPoint.Advise(tmpSink, out cookie);
                tmpSink.m_dwCookie = cookie;
                tmpSink.m_CursorPositionDelegate = handler;
                // The sink is listed only after Advise has succeeded, so each listed sink holds a
                // cookie from the connection point.
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Looks for the first sink whose CursorPosition delegate Equals the handler. Delegate
        /// equality compares target and method, so a new delegate built from the same method on the
        /// same object still matches.
        /// </summary>
        public void remove_CursorPosition(_DNTGraphEvents_CursorPositionEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // A null list means nothing is subscribed, or the last sink was already removed,
                // so removing does nothing.
                if ((this.m_aEventSinkHelpers != null))
                {
                    // limit is the count of sinks for all three events, taken before anything is
                    // removed.
                    int limit = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < limit))
                    {
                        do
                        {
                            _DNTGraphEvents_SinkHelper tmpHelper = ((_DNTGraphEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((tmpHelper.m_CursorPositionDelegate != null)
                                        && tmpHelper.m_CursorPositionDelegate.Equals(handler)))
                            {
                                // The sink is taken out of the list first, then its cookie is used
                                // to stop the control from calling it.
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
                                // Example: with 3 sinks and a match at index 1, the code calls
                                // RemoveAt(1) and Unadvise, then breaks with 2 sinks left and the
                                // connection kept. Only when limit was 1 does it go on to release
                                // the connection.
                                if ((limit > 1))
                                {
                                    break;
                                }
                                // With the last sink gone, the connection point is released and
                                // both fields are set to null, so the next add runs Init again.
                                // index then becomes 1, which equals limit, and the loop ends.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // When no sink matches, the loop walks the whole list and changes
                            // nothing, so removing a handler that was never added is harmless.
                            index = (index + 1);
                        }
                        while ((index < limit));
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Follows add_CursorPosition step for step, with the handler stored in the
        /// TrackModeChanged field.
        /// </summary>
        public void add_TrackModeChanged(_DNTGraphEvents_TrackModeChangedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _DNTGraphEvents_SinkHelper tmpSink = new _DNTGraphEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(tmpSink, out cookie);
                tmpSink.m_dwCookie = cookie;
                tmpSink.m_TrackModeChangedDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches on the TrackModeChanged field, with the same removal and release rules as
        /// remove_CursorPosition.
        /// </summary>
        public void remove_TrackModeChanged(_DNTGraphEvents_TrackModeChangedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int limit = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < limit))
                    {
                        do
                        {
                            _DNTGraphEvents_SinkHelper tmpHelper = ((_DNTGraphEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((tmpHelper.m_TrackModeChangedDelegate != null)
                                        && tmpHelper.m_TrackModeChangedDelegate.Equals(handler)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
                                // Because limit counts every sink, removing the last
                                // TrackModeChanged handler while, for example, a Click handler
                                // remains still keeps the connection open.
                                if ((limit > 1))
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            index = (index + 1);
                        }
                        while ((index < limit));
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Follows the same Init, Advise and listing steps as the other add methods, with the
        /// handler stored in the Click field.
        /// </summary>
        public void add_Click(_DNTGraphEvents_ClickEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _DNTGraphEvents_SinkHelper tmpSink = new _DNTGraphEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(tmpSink, out cookie);
                tmpSink.m_dwCookie = cookie;
                tmpSink.m_ClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches on the Click field. One call removes at most one sink, so a handler added twice
        /// needs two removals.
        /// </summary>
        public void remove_Click(_DNTGraphEvents_ClickEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int limit = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < limit))
                    {
                        do
                        {
                            _DNTGraphEvents_SinkHelper tmpHelper = ((_DNTGraphEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((tmpHelper.m_ClickDelegate != null)
                                        && tmpHelper.m_ClickDelegate.Equals(handler)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
                                if ((limit > 1))
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            index = (index + 1);
                        }
                        while ((index < limit));
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The cast throws InvalidCastException if the object is not a connection point container.
        /// No connection is made here; it waits until the first add.
        /// </summary>
        public _DNTGraphEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = ((IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Unadvises and releases through Finalize, then calls GC.SuppressFinalize on this
        /// provider.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            GC.SuppressFinalize(this);
        }
    }
    
    internal sealed partial class _DNTGraphEvents_EventProvider
    {
        
        /// <summary>
        /// The events forward to the add_ and remove_ methods of the other half.
        /// </summary>
        event _DNTGraphEvents_CursorPositionEventHandler _DNTGraphEvents_Event.CursorPosition
        {
            // The value is the delegate given to +=, and add_CursorPosition advises a new sink for
            // it.
            add
            {
                this.add_CursorPosition(value);
            }
            // The delegate given to -= is matched with Equals, not by reference, inside
            // remove_CursorPosition.
            remove
            {
                this.remove_CursorPosition(value);
            }
        }
        
        event _DNTGraphEvents_TrackModeChangedEventHandler _DNTGraphEvents_Event.TrackModeChanged
        {
            // Routes += for TrackModeChanged to its add method, which may run Init first.
            add
            {
                this.add_TrackModeChanged(value);
            }
            remove
            {
                this.remove_TrackModeChanged(value);
            }
        }
        
        event _DNTGraphEvents_ClickEventHandler _DNTGraphEvents_Event.Click
        {
            // Routes += for Click the same way. Any of the three events can be the one that
            // triggers Init.
            add
            {
                this.add_Click(value);
            }
            remove
            {
                this.remove_Click(value);
            }
        }
        
        /// <summary>
        /// Unadvises every listed sink and releases the connection point. Failures are ignored,
        /// as the control may already be gone.
        /// </summary>
        public void Finalize()
        {
            // Takes the same lock as add and remove, so sinks cannot be added or removed while
            // this runs.
            Monitor.Enter(this);
            try
            {
                // A null connection point means nothing was subscribed or the last remove already
                // released it, so there is nothing to do.
                if ((this.m_ConnectionPoint != null))
                {
                    int limit = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < limit))
                    {
                        do
                        {
                            _DNTGraphEvents_SinkHelper tmpHelper = ((_DNTGraphEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Unadvises each listed sink by its cookie, in list order, so the
                            // control stops calling the sinks of every event type.
                            this.m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
                            index = (index + 1);
                        }
                        while ((index < limit));
                    }
                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                }
            }
            catch (System.Exception)
            {
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
    }
    
    /// <summary>
    /// The ComImport class's GUID is the class ID the runtime uses to create the control; every
    /// member is extern and is forwarded to the COM object by DispId. ComSourceInterfaces names
    /// _DNTGraphEvents as its event source in a null-separated list closed by an extra null.
    /// FCanCreate and FControl mark the class as creatable and as a control.
    /// </summary>
    [Guid("C9FE01C2-2746-479B-96AB-E0BE9931B018")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("NTGRAPHLib._DNTGraphEvents\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ComImport()]
    public class NTGraphClass : _DNTGraph, NTGraph, _DNTGraphEvents_Event
    {
        
        /// <summary>
        /// Class members repeat _DNTGraph with the same DispIds. A call through an NTGraphClass
        /// reference uses these members, and a call through _DNTGraph or NTGraph uses the
        /// interface's, so a DispId change must be made in both places.
        /// </summary>
        [DispId(-520)]
        public virtual extern short Appearance
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(-520)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(-520)]
            set;
        }
        
        /// <summary>
        /// Marshalled as a BSTR in both directions, exactly like Caption on the interface.
        /// </summary>
        [DispId(-518)]
        public virtual extern string Caption
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(-518)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(-518)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        [DispId(-514)]
        public virtual extern bool Enabled
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(-514)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(-514)]
            set;
        }
        
        /// <summary>
        /// The uint colour passes unchanged under DispId 1, matching AxisColor on the interface.
        /// </summary>
        [DispId(1)]
        [ComAliasName("System.UInt32")]
        public virtual extern uint AxisColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(1)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(1)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        [DispId(2)]
        [ComAliasName("System.UInt32")]
        public virtual extern uint GridColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(2)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(2)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        [DispId(3)]
        [ComAliasName("System.UInt32")]
        public virtual extern uint LabelColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(3)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(3)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        [DispId(4)]
        [ComAliasName("System.UInt32")]
        public virtual extern uint CursorColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(4)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(4)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        /// <summary>
        /// The font goes across as an interface pointer under DispId 43, as on the interface.
        /// </summary>
        [DispId(43)]
        public virtual extern stdole.StdFont LabelFont
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(43)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(43)]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        [DispId(44)]
        public virtual extern stdole.StdFont TickFont
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(44)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(44)]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        [DispId(45)]
        public virtual extern stdole.StdFont TitleFont
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(45)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(45)]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        [DispId(46)]
        public virtual extern stdole.StdFont IdentFont
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(46)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(46)]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// The count is a short here as well, so the 16-bit limit applies through the class too.
        /// </summary>
        [DispId(5)]
        public virtual extern short XGridNumber
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(5)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(5)]
            set;
        }
        
        [DispId(6)]
        public virtual extern short YGridNumber
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(6)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(6)]
            set;
        }
        
        [DispId(7)]
        public virtual extern bool ShowGrid
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(7)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(7)]
            set;
        }
        
        [DispId(8)]
        public virtual extern string XLabel
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(8)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(8)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        [DispId(9)]
        public virtual extern string YLabel
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(9)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(9)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Uses DispId 10, the same as the interface's ElementLineColor, so either route reaches
        /// the same control property.
        /// </summary>
        [DispId(10)]
        [ComAliasName("System.UInt32")]
        public virtual extern uint ElementLineColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(10)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(10)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        [DispId(11)]
        [ComAliasName("System.UInt32")]
        public virtual extern uint ElementPointColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(11)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(11)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        /// <summary>
        /// The LineType enum is sent as its integer under DispId 12, the same as on the interface.
        /// </summary>
        [DispId(12)]
        public virtual extern LineType ElementLinetype
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(12)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(12)]
            set;
        }
        
        [DispId(13)]
        public virtual extern int ElementWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(13)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(13)]
            set;
        }
        
        [DispId(14)]
        public virtual extern SymbolType ElementPointSymbol
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(14)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(14)]
            set;
        }
        
        [DispId(15)]
        public virtual extern bool ElementSolidPoint
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(15)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(15)]
            set;
        }
        
        [DispId(16)]
        public virtual extern bool ElementShow
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(16)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(16)]
            set;
        }
        
        /// <summary>
        /// TrackMode takes and returns the same TrackModeState integers that the TrackModeChanged
        /// event delivers.
        /// </summary>
        [DispId(47)]
        public virtual extern TrackModeState TrackMode
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(47)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(47)]
            set;
        }
        
        [DispId(17)]
        public virtual extern string ElementName
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(17)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(17)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        [DispId(18)]
        public virtual extern bool ElementIdentify
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(18)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(18)]
            set;
        }
        
        [DispId(19)]
        public virtual extern bool XLog
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(19)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(19)]
            set;
        }
        
        [DispId(20)]
        public virtual extern bool YLog
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(20)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(20)]
            set;
        }
        
        /// <summary>
        /// The picture is passed as an interface pointer under DispId 48, like the interface
        /// property.
        /// </summary>
        [DispId(48)]
        public virtual extern stdole.StdPicture ControlFramePicture
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(48)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(48)]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        [DispId(49)]
        public virtual extern stdole.StdPicture PlotAreaPicture
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(49)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(49)]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        [DispId(21)]
        [ComAliasName("System.UInt32")]
        public virtual extern uint ControlFrameColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(21)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(21)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        [DispId(22)]
        [ComAliasName("System.UInt32")]
        public virtual extern uint PlotAreaColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(22)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(22)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        /// <summary>
        /// Declared as both the property name and its type, mirroring _DNTGraph.FrameStyle under
        /// DispId 23.
        /// </summary>
        [DispId(23)]
        public virtual extern FrameStyle FrameStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(23)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(23)]
            set;
        }
        
        /// <summary>
        /// A BSTR under DispId 24, matching AnnoLabelCaption on the interface.
        /// </summary>
        [DispId(24)]
        public virtual extern string AnnoLabelCaption
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(24)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(24)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        [DispId(25)]
        public virtual extern double AnnoLabelX
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(25)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(25)]
            set;
        }
        
        [DispId(26)]
        public virtual extern double AnnoLabelY
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(26)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(26)]
            set;
        }
        
        [DispId(27)]
        [ComAliasName("System.UInt32")]
        public virtual extern uint AnnoLabelColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(27)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(27)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        [DispId(28)]
        public virtual extern bool AnnoLabelHorizontal
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(28)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(28)]
            set;
        }
        
        [DispId(29)]
        public virtual extern short Annotation
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(29)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(29)]
            set;
        }
        
        [DispId(30)]
        public virtual extern bool AnnoVisible
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(30)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(30)]
            set;
        }
        
        [DispId(50)]
        public virtual extern short AnnoCount
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(50)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(50)]
            set;
        }
        
        /// <summary>
        /// A short under DispId 31. It shares its 16-bit width with the ElementID parameters of the
        /// methods below.
        /// </summary>
        [DispId(31)]
        public virtual extern short Element
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(31)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(31)]
            set;
        }
        
        [DispId(51)]
        public virtual extern short ElementCount
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(51)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(51)]
            set;
        }
        
        [DispId(32)]
        [ComAliasName("System.UInt32")]
        public virtual extern uint AnnoLabelBkColor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(32)]
            [return: ComAliasName("System.UInt32")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(32)]
            [param: ComAliasName("System.UInt32")]
            set;
        }
        
        /// <summary>
        /// The count setter exists here too, under DispId 52, as on the interface.
        /// </summary>
        [DispId(52)]
        public virtual extern short CursorCount
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(52)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(52)]
            set;
        }
        
        [DispId(33)]
        public virtual extern short Cursor
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(33)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(33)]
            set;
        }
        
        /// <summary>
        /// A double under DispId 34, the same type as the X argument of CursorPosition.
        /// </summary>
        [DispId(34)]
        public virtual extern double CursorX
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(34)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(34)]
            set;
        }
        
        [DispId(35)]
        public virtual extern double CursorY
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(35)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(35)]
            set;
        }
        
        [DispId(36)]
        public virtual extern short CursorStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(36)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(36)]
            set;
        }
        
        [DispId(37)]
        public virtual extern bool CursorVisible
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(37)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(37)]
            set;
        }
        
        [DispId(38)]
        public virtual extern short CursorMode
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(38)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(38)]
            set;
        }
        
        /// <summary>
        /// A BSTR under DispId 39, passed through as text.
        /// </summary>
        [DispId(39)]
        public virtual extern string FormatAxisBottom
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(39)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(39)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        [DispId(40)]
        public virtual extern string FormatAxisLeft
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(40)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(40)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        [DispId(41)]
        public virtual extern bool YTime
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(41)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(41)]
            set;
        }
        
        [DispId(42)]
        public virtual extern bool XTime
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(42)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [DispId(42)]
            set;
        }
        
        /// <summary>
        /// Attribute order does not matter; DispId 53 binds SetRange whether it comes before or
        /// after MethodImpl.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(53)]
        public virtual extern void SetRange(double xmin, double xmax, double ymin, double ymax);
        
        [DispId(54)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AutoRange();
        
        [DispId(55)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void CopyToClipboard();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(56)]
        public virtual extern void PrintGraph();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(57)]
        public virtual extern void AddElement();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(58)]
        public virtual extern void DeleteElement(short ElementID);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(59)]
        public virtual extern void ClearGraph();
        
        /// <summary>
        /// SpecialName marks the get_ and set_ pair as accessor-style methods on the class. The
        /// DispId still decides the target: get_ElementXValue(5, 0) and the interface method of the
        /// same name both invoke DispId 68.
        /// </summary>
        [DispId(68)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        public virtual extern double get_ElementXValue(int index, short ElementID);
        
        [DispId(68)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        public virtual extern void set_ElementXValue(int index, short ElementID, double p2);
        
        [DispId(69)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        public virtual extern double get_ElementYValue(int index, short ElementID);
        
        /// <summary>
        /// The Y setter keeps DispId 69 and the same argument order: point index, element ID, then
        /// the new value.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(69)]
        public virtual extern void set_ElementYValue(int index, short ElementID, double p2);
        
        /// <summary>
        /// A point's X and Y plus its element ID, sent together under DispId 60.
        /// </summary>
        [DispId(60)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PlotXY(double X, double Y, short ElementID);
        
        [DispId(61)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PlotY(double Y, short ElementID);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(62)]
        public virtual extern void ShowProperties();
        
        /// <summary>
        /// The filename goes across as a BSTR under DispId 63, with null passed as a null BSTR.
        /// </summary>
        [DispId(63)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SaveAs([MarshalAs(UnmanagedType.BStr)] string szFilename);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(64)]
        public virtual extern void AddAnnotation();
        
        [DispId(65)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void DeleteAnnotation(short annoID);
        
        [DispId(66)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddCursor();
        
        [DispId(67)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void DeleteCursor(short cursorID);
        
        /// <summary>
        /// Uses the same reserved DispId, -552, as AboutBox on the interface.
        /// </summary>
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AboutBox();
        
        /// <summary>
        /// Extern events have no body here; the runtime routes += and -= through the
        /// ComEventInterface on _DNTGraphEvents_Event to the provider for this object.
        /// </summary>
        public virtual extern event _DNTGraphEvents_CursorPositionEventHandler CursorPosition;
        
        /// <summary>
        /// Subscribing to TrackModeChanged shares the provider, sink list and connection point with
        /// the other two events.
        /// </summary>
        public virtual extern event _DNTGraphEvents_TrackModeChangedEventHandler TrackModeChanged;
        
        /// <summary>
        /// Click handlers take no arguments; each subscription adds its own sink to the shared
        /// list.
        /// </summary>
        public virtual extern event _DNTGraphEvents_ClickEventHandler Click;
    }
}
