/*
 * Declares the managed view of a COM plotting control. Oscilloscope is the interface callers
 * create, OscilloscopeClass carries its properties and events, and __Oscilloscope_EventProvider
 * turns handler subscriptions into calls on the control's __Oscilloscope source interface. Five
 * mouse events flow back to subscribers, while the properties set the control's appearance and
 * state, including the write-only Value.
 */
using System.Runtime.InteropServices;

namespace Oscilloscope2D
{
    /// <summary>
    /// CoClass makes `new Oscilloscope()` create an OscilloscopeClass, and the interface merges the
    /// _Oscilloscope members with the __Oscilloscope_Event events.
    /// </summary>
    [ComImport, Guid("9BDA4CDD-0D03-4DC5-8C47-9B79E0828A10"), CoClass(typeof(OscilloscopeClass))]
    public interface Oscilloscope : _Oscilloscope, __Oscilloscope_Event
    {
    }

    /// <summary>
    /// ComEventInterface ties these events to the source interface __Oscilloscope and to the
    /// provider type that implements them; the interface is hidden and not exported to COM.
    /// </summary>
    [ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden), ComEventInterface(typeof(__Oscilloscope), typeof(__Oscilloscope_EventProvider))]
    public interface __Oscilloscope_Event
    {
        event __Oscilloscope_ClickEventHandler Click;
        event __Oscilloscope_DblclickEventHandler Dblclick;
        event __Oscilloscope_MouseDownEventHandler MouseDown;
        event __Oscilloscope_MouseMoveEventHandler MouseMove;
        event __Oscilloscope_MouseUpEventHandler MouseUp;
    }

    internal sealed partial class __Oscilloscope_EventProvider
    {
        /// <summary>
        /// Each accessor only forwards to the add_ or remove_ method of the same name on this
        /// class.
        /// </summary>
        event __Oscilloscope_ClickEventHandler __Oscilloscope_Event.Click { add { add_Click(value); } remove { remove_Click(value); } }
        event __Oscilloscope_DblclickEventHandler __Oscilloscope_Event.Dblclick { add { add_Dblclick(value); } remove { remove_Dblclick(value); } }
        event __Oscilloscope_MouseDownEventHandler __Oscilloscope_Event.MouseDown { add { add_MouseDown(value); } remove { remove_MouseDown(value); } }
        event __Oscilloscope_MouseMoveEventHandler __Oscilloscope_Event.MouseMove { add { add_MouseMove(value); } remove { remove_MouseMove(value); } }
        event __Oscilloscope_MouseUpEventHandler __Oscilloscope_Event.MouseUp { add { add_MouseUp(value); } remove { remove_MouseUp(value); } }
    }

    public partial class OscilloscopeClass
    {
        /// <summary>
        /// Each DispId must match the control's own ID for that property. Colors are typed uint,
        /// and the object-typed properties travel as VARIANTs, so the shapes they accept are
        /// decided by the control.
        /// </summary>
        [DispId(0x68030016)] public virtual extern uint Plotbackground { get; set; }
        [DispId(0x68030015)] public virtual extern BorderStyleEnum BorderStyle { get; set; }
        [DispId(0x68030014)] public virtual extern short NbOfHmajTick { get; set; }
        [DispId(0x68030013)] public virtual extern short NbOfHminTick { get; set; }
        [DispId(0x68030012)] public virtual extern short NbOfVmajTick { get; set; }
        [DispId(0x68030011)] public virtual extern short NbOfVminTick { get; set; }
        [DispId(0x68030010)] public virtual extern uint VMajTickColor { get; set; }
        [DispId(0x6803000f)] public virtual extern uint HMajTickColor { get; set; }
        [DispId(0x6803000e)] public virtual extern uint HminTickColor { get; set; }
        [DispId(0x6803000d)] public virtual extern uint VminTickColor { get; set; }
        [DispId(0x6803000c)] public virtual extern TickStyle HmajTickStyle { get; set; }
        [DispId(0x6803000b)] public virtual extern TickStyle HminTickStyle { get; set; }
        [DispId(0x6803000a)] public virtual extern TickStyle VminTickStyle { get; set; }
        [DispId(0x68030009)] public virtual extern TickStyle VmajTickStyle { get; set; }
        [DispId(0x68030008)] public virtual extern PlotStyleEnum PlotStyle { get; set; }
        [DispId(0x68030007)] public virtual extern BackStyleEnum BackStyle { get; set; }
        [DispId(0x68030006)] public virtual extern object CurrentPoint { get; set; }
        [DispId(0x68030005)] public virtual extern object PlotWidth { get; set; }
        [DispId(0x68030004)] public virtual extern double Ymin { get; set; }
        [DispId(0x68030003)] public virtual extern double Ymax { get; set; }
        [DispId(0x68030002)] public virtual extern string Registered { get; set; }
        [DispId(0x68030001)] public virtual extern object PlotColors { get; set; }
        /// <summary>
        /// Value has a setter only, so it can be assigned but never read back.
        /// </summary>
        [DispId(0x68030000)] public virtual extern object Value { set; }
        /// <summary>
        /// The events have no C# body and must keep the handler types declared on
        /// __Oscilloscope_Event.
        /// </summary>
        public virtual extern event __Oscilloscope_ClickEventHandler Click;
        public virtual extern event __Oscilloscope_DblclickEventHandler Dblclick;
        public virtual extern event __Oscilloscope_MouseDownEventHandler MouseDown;
        public virtual extern event __Oscilloscope_MouseMoveEventHandler MouseMove;
        public virtual extern event __Oscilloscope_MouseUpEventHandler MouseUp;
    }
}
