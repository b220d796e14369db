/*
 * Declares the managed side of a COM oscilloscope control: its option enums, its property
 * interface `_Oscilloscope`, the `OscilloscopeClass` with Clear and Refresh, and its event
 * interface `__Oscilloscope`. Calls on `OscilloscopeClass` go through the runtime to the COM
 * object and are matched by DispId. Events go the other way: a caller of the `__Oscilloscope`
 * methods on `__Oscilloscope_SinkHelper` reaches the matching delegate field, if one is set.
 */
namespace Oscilloscope2D
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// With no class interface, COM callers see this type only through `__Oscilloscope`, so the
    /// event methods below are its whole COM surface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __Oscilloscope_SinkHelper : __Oscilloscope
    {
        /// <summary>
        /// Each delegate field may stay null; the matching event method then returns without doing
        /// anything.
        /// </summary>
        public __Oscilloscope_ClickEventHandler m_ClickDelegate;
        public __Oscilloscope_DblclickEventHandler m_DblclickDelegate;
        public __Oscilloscope_MouseDownEventHandler m_MouseDownDelegate;
        public __Oscilloscope_MouseMoveEventHandler m_MouseMoveDelegate;
        public __Oscilloscope_MouseUpEventHandler m_MouseUpDelegate;
        /// <summary>
        /// Set to 0 by the constructor and not read anywhere in this type.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Internal, so only code in this assembly can create a sink; all handlers start unset.
        /// </summary>
        internal __Oscilloscope_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ClickDelegate = null;
            this.m_DblclickDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MouseUpDelegate = null;
        }

        /// <summary>
        /// Checks the field before calling it, so an event with no handler is dropped instead of
        /// throwing a NullReferenceException.
        /// </summary>
        public void Click()
        {
            if (this.m_ClickDelegate != null)
            {
                this.m_ClickDelegate();
            }
        }

        public void Dblclick()
        {
            if (this.m_DblclickDelegate != null)
            {
                this.m_DblclickDelegate();
            }
        }

        /// <summary>
        /// The four values are passed by reference, so any change the handler makes to Button,
        /// Shift, X or Y is visible to the caller when this returns.
        /// </summary>
        public void MouseDown(ref short a, ref short b, ref float c, ref float d)
        {
            if (this.m_MouseDownDelegate != null)
            {
                this.m_MouseDownDelegate(ref a, ref b, ref c, ref d);
            }
        }

        public void MouseMove(ref short a, ref short b, ref float c, ref float d)
        {
            if (this.m_MouseMoveDelegate != null)
            {
                this.m_MouseMoveDelegate(ref a, ref b, ref c, ref d);
            }
        }

        public void MouseUp(ref short a, ref short b, ref float c, ref float d)
        {
            if (this.m_MouseUpDelegate != null)
            {
                this.m_MouseUpDelegate(ref a, ref b, ref c, ref d);
            }
        }
    }

    /// <summary>
    /// These delegate types are hidden from COM; they are used only to hold managed handlers in the
    /// sink.
    /// </summary>
    [ComVisible(false)]
    public delegate void __Oscilloscope_ClickEventHandler();

    [ComVisible(false)]
    public delegate void __Oscilloscope_DblclickEventHandler();

    /// <summary>
    /// Matches the `MouseDown` signature in `__Oscilloscope` exactly, so the sink can pass its ref
    /// arguments straight through.
    /// </summary>
    [ComVisible(false)]
    public delegate void __Oscilloscope_MouseDownEventHandler([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float X, [In, Out] ref float Y);

    [ComVisible(false)]
    public delegate void __Oscilloscope_MouseMoveEventHandler([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float X, [In, Out] ref float Y);

    [ComVisible(false)]
    public delegate void __Oscilloscope_MouseUpEventHandler([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float X, [In, Out] ref float Y);

    /// <summary>
    /// Members take underlying values by position, so Transparent is 0 and Opaque is 1. Reordering
    /// them changes what the control receives.
    /// </summary>
    [Guid("B9C2EA60-5F38-4E28-81B7-6CF4FE8AF780")]
    public enum BackStyleEnum
    {
        Transparent,
        Opaque
    }

    /// <summary>
    /// By position, none is 0 and Double3D is 3.
    /// </summary>
    [Guid("69CB201E-3AF7-4B10-A42D-A89F50D14F5C")]
    public enum BorderStyleEnum
    {
        none,
        Simple,
        ThreeD,
        Double3D
    }

    [ComImport, Guid("A23322D3-6699-4A89-BFD0-30B3E3199E88"), ComSourceInterfaces("Oscilloscope2D.__Oscilloscope\0\0"), TypeLibType((short) 32), ClassInterface((short) 0)]
    public partial class OscilloscopeClass : _Oscilloscope, Oscilloscope, __Oscilloscope_Event
    {
        /// <summary>
        /// Extern with no managed body: the runtime sends the call to the COM object. The DispId
        /// must equal the one on `_Oscilloscope.Clear`.
        /// </summary>
        [DispId(0x60030025), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Clear();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030026)]
        public virtual extern void Refresh();
    }

    /// <summary>
    /// By position, LinesAndPoints is 2.
    /// </summary>
    [Guid("DCE6DF81-2EFD-4FA5-865D-92C6B9CF1ABF")]
    public enum PlotStyleEnum
    {
        Lines,
        Points,
        LinesAndPoints
    }

    /// <summary>
    /// Used by the four tick style properties of `_Oscilloscope`; by position, Solid is 0 and
    /// Dash_Dot_Dot is 4.
    /// </summary>
    [Guid("DF983289-4CF6-49F7-8ACB-993600F925F2")]
    public enum TickStyle
    {
        Solid,
        Dash,
        Dot,
        Dash_Dot,
        Dash_Dot_Dot
    }

    /// <summary>
    /// Each property is reached by its DispId, so a DispId here must not change or be reused.
    /// Colours are carried as uint, and several values are typed object.
    /// </summary>
    [ComImport, Guid("9BDA4CDD-0D03-4DC5-8C47-9B79E0828A10"), TypeLibType((short) 4304)]
    public interface _Oscilloscope
    {
        [DispId(0x68030016)]
        uint Plotbackground { get; set; }
        [DispId(0x68030015)]
        BorderStyleEnum BorderStyle { get; set; }
        [DispId(0x68030014)]
        short NbOfHmajTick { get; set; }
        [DispId(0x68030013)]
        short NbOfHminTick { get; set; }
        [DispId(0x68030012)]
        short NbOfVmajTick { get; set; }
        [DispId(0x68030011)]
        short NbOfVminTick { get; set; }
        [DispId(0x68030010)]
        uint VMajTickColor { get; set; }
        [DispId(0x6803000f)]
        uint HMajTickColor { get; set; }
        [DispId(0x6803000e)]
        uint HminTickColor { get; set; }
        [DispId(0x6803000d)]
        uint VminTickColor { get; set; }
        [DispId(0x6803000c)]
        TickStyle HmajTickStyle { get; set; }
        [DispId(0x6803000b)]
        TickStyle HminTickStyle { get; set; }
        [DispId(0x6803000a)]
        TickStyle VminTickStyle { get; set; }
        [DispId(0x68030009)]
        TickStyle VmajTickStyle { get; set; }
        [DispId(0x68030008)]
        PlotStyleEnum PlotStyle { get; set; }
        [DispId(0x68030007)]
        BackStyleEnum BackStyle { get; set; }
        [DispId(0x68030006)]
        object CurrentPoint { get; set; }
        [DispId(0x68030005)]
        object PlotWidth { get; set; }
        [DispId(0x68030004)]
        double Ymin { get; set; }
        [DispId(0x68030003)]
        double Ymax { get; set; }
        [DispId(0x68030002)]
        string Registered { get; set; }
        [DispId(0x68030001)]
        object PlotColors { get; set; }
        /// <summary>
        /// Write-only: the interface gives no getter, so a value written here cannot be read back
        /// through this property.
        /// </summary>
        [DispId(0x68030000)]
        object Value { set; }
        [DispId(0x60030025), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Clear();
        [DispId(0x60030026), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Refresh();
    }

    /// <summary>
    /// InterfaceType 2 makes this a dispatch-only interface, so the event source calls members by
    /// DispId 1 to 5 and not by vtable position.
    /// </summary>
    [ComImport, Guid("6D41216D-FA82-4613-9F42-CC872C823234"), InterfaceType((short) 2), TypeLibType((short) 0x1090)]
    public interface __Oscilloscope
    {
        [DispId(1), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Click();
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        void Dblclick();
        /// <summary>
        /// PreserveSig turns off HRESULT-to-exception translation for this call; the [In, Out] ref
        /// parameters let changed values flow back to the event source.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        void MouseDown([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float X, [In, Out] ref float Y);
        [PreserveSig, DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MouseMove([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float X, [In, Out] ref float Y);
        [PreserveSig, DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MouseUp([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float X, [In, Out] ref float Y);
    }
}
