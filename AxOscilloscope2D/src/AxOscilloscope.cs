/*
 * Wraps an ActiveX plotting control as a Windows Forms control, so managed code can set its axes,
 * tick marks, colours and data and receive its click and mouse events. AttachInterfaces stores the
 * control's typed interface in ocx. CreateSink then needs that ocx to connect an event
 * multicaster, which is built with this wrapper, to the control's event interface. The internal
 * RaiseOn methods pass each event on to the handlers added through the public events. Every
 * property and method checks ocx first, so none of them can be used until the interface is
 * attached.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Runtime.CompilerServices;
namespace AxOscilloscope2D
    {
    [AxHost.ClsidAttribute("{a23322d3-6699-4a89-bfd0-30b3e3199e88}")]
    [DesignTimeVisible(true)]
    [DefaultEvent("ClickEvent")]
    
    public class AxOscilloscope : AxHost
    {
	    /// <summary>
	    /// Typed interface of the live control, set only by AttachInterfaces and read by every
	    /// property, method and CreateSink; it stays null if that cast fails.
	    /// </summary>
	    private Oscilloscope2D._Oscilloscope ocx;
	    /// <summary>
	    /// Receives the control's events; it is created in CreateSink with this wrapper passed in,
	    /// and it is the sink object handed to the connection cookie.
	    /// </summary>
	    private AxOscilloscopeEventMulticaster eventMulticaster;
	    /// <summary>
	    /// Event connection made in CreateSink and closed in DetachSink. It stays null if
	    /// CreateSink threw before the cookie was built, and DetachSink's catch then absorbs the
	    /// null dereference.
	    /// </summary>
	    private AxHost.ConnectionPointCookie cookie;

	    /// <summary>
	    /// Backing delegate lists for the five public events; each is null while no handler is
	    /// attached, which the RaiseOn methods check before invoking.
	    /// </summary>
	    private EventHandler ClickEventEvent;
	    private EventHandler DblclickEvent;
	    private __Oscilloscope_MouseDownEventHandler MouseDownEventEvent;
	    private __Oscilloscope_MouseMoveEventHandler MouseMoveEventEvent;
	    private __Oscilloscope_MouseUpEventHandler MouseUpEventEvent;

	    /// <summary>
	    /// Passes the same class id as the ClsidAttribute above to AxHost, which creates the
	    /// ActiveX control from it.
	    /// </summary>
	    public AxOscilloscope() : 
		    base("a23322d3-6699-4a89-bfd0-30b3e3199e88")
	    {
		    
	    }


	    /// <summary>
	    /// ComAliasName marks the COM side as an unsigned 32-bit OLE colour. The getter converts it
	    /// with GetColorFromOleColor, and the setter converts back with ColorTranslator.ToOle cast
	    /// to uint. For example, Color.Red (R=255, G=0, B=0) becomes 0x000000FF, with red in the
	    /// lowest byte.
	    /// </summary>
	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027094)]
	    [ComAliasName("System.UInt32")]
	    public virtual Color Plotbackground
	    {
		    get
		    {
			    // The same guard opens every accessor and method. Until ocx is set, the call fails
			    // with InvalidActiveXStateException, which names the member and whether it was a
			    // get, a set or a method call.
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("Plotbackground", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return AxHost.GetColorFromOleColor(ocx.Plotbackground);
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("Plotbackground", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.Plotbackground = (uint)System.Drawing.ColorTranslator.ToOle(value);
		    }
	    }

	    /// <summary>
	    /// The enum value is passed to and from the control as a BorderStyleEnum without any
	    /// translation.
	    /// </summary>
	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027093)]
	    public virtual Oscilloscope2D.BorderStyleEnum BorderStyle
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return (Oscilloscope2D.BorderStyleEnum)ocx.BorderStyle;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.BorderStyle = (Oscilloscope2D.BorderStyleEnum)value;
			    
		    }
	    }

	    /// <summary>
	    /// The four tick counts are 16-bit values passed on with no range check on this side, so
	    /// any limit on them is enforced by the control, if at all.
	    /// </summary>
	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027092)]
	    public virtual short NbOfHmajTick
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("NbOfHmajTick", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return ocx.NbOfHmajTick;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("NbOfHmajTick", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.NbOfHmajTick = (short)value;
			    
		    }
	    }

	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027091)]
	    public virtual short NbOfHminTick
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("NbOfHminTick", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return ocx.NbOfHminTick;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("NbOfHminTick", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.NbOfHminTick = (short)value;
			    
		    }
	    }

	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027090)]
	    public virtual short NbOfVmajTick
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("NbOfVmajTick", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return ocx.NbOfVmajTick;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("NbOfVmajTick", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.NbOfVmajTick = (short)value;
			    
		    }
	    }

	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027089)]
	    public virtual short NbOfVminTick
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("NbOfVminTick", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return ocx.NbOfVminTick;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("NbOfVminTick", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.NbOfVminTick = (short)value;
			    
		    }
	    }

	    /// <summary>
	    /// The four tick colours use the same OLE colour conversion as Plotbackground, both on read
	    /// and on write.
	    /// </summary>
	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027088)]
	    [ComAliasName("System.UInt32")]
	    public virtual Color VMajTickColor
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("VMajTickColor", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return AxHost.GetColorFromOleColor(ocx.VMajTickColor);
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("VMajTickColor", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.VMajTickColor = (uint)System.Drawing.ColorTranslator.ToOle(value);
		    }
	    }

	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027087)]
	    [ComAliasName("System.UInt32")]
	    public virtual Color HMajTickColor
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("HMajTickColor", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return AxHost.GetColorFromOleColor(ocx.HMajTickColor);
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("HMajTickColor", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.HMajTickColor = (uint)System.Drawing.ColorTranslator.ToOle(value);
		    }
	    }

	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027086)]
	    [ComAliasName("System.UInt32")]
	    public virtual Color HminTickColor
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("HminTickColor", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return AxHost.GetColorFromOleColor(ocx.HminTickColor);
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("HminTickColor", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.HminTickColor = (uint)System.Drawing.ColorTranslator.ToOle(value);
		    }
	    }

	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027085)]
	    [ComAliasName("System.UInt32")]
	    public virtual Color VminTickColor
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("VminTickColor", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return AxHost.GetColorFromOleColor(ocx.VminTickColor);
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("VminTickColor", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.VminTickColor = (uint)System.Drawing.ColorTranslator.ToOle(value);
		    }
	    }

	    /// <summary>
	    /// The four tick style properties share the TickStyle enum and pass its value through
	    /// unchanged.
	    /// </summary>
	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027084)]
	    public virtual Oscilloscope2D.TickStyle HmajTickStyle
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("HmajTickStyle", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return (Oscilloscope2D.TickStyle)ocx.HmajTickStyle;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("HmajTickStyle", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.HmajTickStyle = (Oscilloscope2D.TickStyle)value;
			    
		    }
	    }

	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027083)]
	    public virtual Oscilloscope2D.TickStyle HminTickStyle
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("HminTickStyle", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return (Oscilloscope2D.TickStyle)ocx.HminTickStyle;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("HminTickStyle", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.HminTickStyle = (Oscilloscope2D.TickStyle)value;
			    
		    }
	    }

	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027082)]
	    public virtual Oscilloscope2D.TickStyle VminTickStyle
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("VminTickStyle", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return (Oscilloscope2D.TickStyle)ocx.VminTickStyle;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("VminTickStyle", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.VminTickStyle = (Oscilloscope2D.TickStyle)value;
			    
		    }
	    }

	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027081)]
	    public virtual Oscilloscope2D.TickStyle VmajTickStyle
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("VmajTickStyle", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return (Oscilloscope2D.TickStyle)ocx.VmajTickStyle;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("VmajTickStyle", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.VmajTickStyle = (Oscilloscope2D.TickStyle)value;
			    
		    }
	    }

	    /// <summary>
	    /// PlotStyle and BackStyle pass their enum values through unchanged, like the other enum
	    /// properties.
	    /// </summary>
	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027080)]
	    public virtual Oscilloscope2D.PlotStyleEnum PlotStyle
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("PlotStyle", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return (Oscilloscope2D.PlotStyleEnum)ocx.PlotStyle;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("PlotStyle", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.PlotStyle = (Oscilloscope2D.PlotStyleEnum)value;
			    
		    }
	    }

	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027079)]
	    public virtual Oscilloscope2D.BackStyleEnum BackStyle
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("BackStyle", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return (Oscilloscope2D.BackStyleEnum)ocx.BackStyle;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("BackStyle", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.BackStyle = (Oscilloscope2D.BackStyleEnum)value;
			    
		    }
	    }

	    /// <summary>
	    /// Typed as object, so any value set here reaches the control as a COM variant with no
	    /// check in this wrapper; the control alone decides which shapes it accepts.
	    /// </summary>
	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027078)]
	    public virtual object CurrentPoint
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("CurrentPoint", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return (object)ocx.CurrentPoint;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("CurrentPoint", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.CurrentPoint = (object)value;
		    }
	    }

	    /// <summary>
	    /// Typed as object, like CurrentPoint and PlotColors, so the value is handed over
	    /// unchecked.
	    /// </summary>
	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027077)]
	    public virtual object PlotWidth
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("PlotWidth", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return (object)ocx.PlotWidth;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("PlotWidth", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.PlotWidth = (object)value;
			    
		    }
	    }

	    /// <summary>
	    /// Ymin and Ymax are set separately, and nothing here checks that Ymin stays below Ymax;
	    /// any ordering rule is up to the control.
	    /// </summary>
	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027076)]
	    public virtual double Ymin
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("Ymin", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return ocx.Ymin;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("Ymin", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.Ymin = (double)value;
			    
		    }
	    }

	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027075)]
	    public virtual double Ymax
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("Ymax", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return ocx.Ymax;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("Ymax", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.Ymax = (double)value;
			    
		    }
	    }

	    /// <summary>
	    /// Browsable(false) keeps this out of the property grid; the string goes to and from the
	    /// control unchanged.
	    /// </summary>
	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
	    [DispId(1745027074)]
	    public virtual string Registered
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("Registered", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return ocx.Registered;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("Registered", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.Registered = value;
			    
		    }
	    }

	    /// <summary>
	    /// Passed through as an object both ways, with no check on its contents here.
	    /// </summary>
	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(1745027073)]
	    public virtual object PlotColors
	    {
		    get
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("PlotColors", AxHost.ActiveXInvokeKind.PropertyGet);
			    }
			    return (object)ocx.PlotColors;
		    }
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("PlotColors", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.PlotColors = (object)value;
		    }
	    }

	    /// <summary>
	    /// Write-only: there is no getter, so data handed to the control cannot be read back
	    /// through this wrapper.
	    /// </summary>
	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
	    [DispId(1745027072)]
	    public virtual object Value
	    {
		    set
		    {
			    if (ocx == null)
			    {
				    throw new AxHost.InvalidActiveXStateException("Value", AxHost.ActiveXInvokeKind.PropertySet);
			    }
			    ocx.Value = (object)value;
		    }
	    }
	    
	    
	    /// <summary>
	    /// The add and remove accessors of every event are Synchronized, which locks on this
	    /// instance. Two threads subscribing at once therefore cannot overwrite each other's result
	    /// when Delegate.Combine or Remove rebuilds the list.
	    /// </summary>
	    public event EventHandler ClickEvent
	    {
		    [MethodImpl(MethodImplOptions.Synchronized)]
		    add
		    {
			    // Combine with a null list returns just the new handler; adding the same handler
			    // twice makes it run twice per event.
			    ClickEventEvent = (EventHandler)System.Delegate.Combine(ClickEventEvent, value);
		    }
		    [MethodImpl(MethodImplOptions.Synchronized)]
		    remove
		    {
			    // Remove drops the last matching entry, and the field becomes null again once the
			    // list is empty.
			    ClickEventEvent = (EventHandler)System.Delegate.Remove(ClickEventEvent, value);
		    }
	    }
	    public event EventHandler Dblclick
	    {
		    [MethodImpl(MethodImplOptions.Synchronized)]
		    add
		    {
			    DblclickEvent = (EventHandler)System.Delegate.Combine(DblclickEvent, value);
		    }
		    [MethodImpl(MethodImplOptions.Synchronized)]
		    remove
		    {
			    DblclickEvent = (EventHandler)System.Delegate.Remove(DblclickEvent, value);
		    }
	    }
	    public event __Oscilloscope_MouseDownEventHandler MouseDownEvent
	    {
		    [MethodImpl(MethodImplOptions.Synchronized)]
		    add
		    {
			    MouseDownEventEvent = (__Oscilloscope_MouseDownEventHandler)System.Delegate.Combine(MouseDownEventEvent, value);
		    }
		    [MethodImpl(MethodImplOptions.Synchronized)]
		    remove
		    {
			    MouseDownEventEvent = (__Oscilloscope_MouseDownEventHandler)System.Delegate.Remove(MouseDownEventEvent, value);
		    }
	    }
	    public event __Oscilloscope_MouseMoveEventHandler MouseMoveEvent
	    {
		    [MethodImpl(MethodImplOptions.Synchronized)]
		    add
		    {
			    MouseMoveEventEvent = (__Oscilloscope_MouseMoveEventHandler)System.Delegate.Combine(MouseMoveEventEvent, value);
		    }
		    [MethodImpl(MethodImplOptions.Synchronized)]
		    remove
		    {
			    MouseMoveEventEvent = (__Oscilloscope_MouseMoveEventHandler)System.Delegate.Remove(MouseMoveEventEvent, value);
		    }
	    }
	    public event __Oscilloscope_MouseUpEventHandler MouseUpEvent
	    {
		    [MethodImpl(MethodImplOptions.Synchronized)]
		    add
		    {
			    MouseUpEventEvent = (__Oscilloscope_MouseUpEventHandler)System.Delegate.Combine(MouseUpEventEvent, value);
		    }
		    [MethodImpl(MethodImplOptions.Synchronized)]
		    remove
		    {
			    MouseUpEventEvent = (__Oscilloscope_MouseUpEventHandler)System.Delegate.Remove(MouseUpEventEvent, value);
		    }
	    }




	    /// <summary>
	    /// Forwards to the control's own Clear after the usual ocx guard.
	    /// </summary>
	    public virtual void Clear()
	    {
		    if (ocx == null)
		    {
			    throw new AxHost.InvalidActiveXStateException("Clear", AxHost.ActiveXInvokeKind.MethodInvoke);
		    }
		    ocx.Clear();
	    }
	    
	    /// <summary>
	    /// Declared virtual rather than override, so it hides Control.Refresh. A call through a
	    /// Control-typed reference runs the Windows Forms repaint, and only a call through this
	    /// type reaches the ActiveX control's Refresh.
	    /// </summary>
	    public virtual void Refresh()
	    {
		    if (ocx == null)
		    {
			    throw new AxHost.InvalidActiveXStateException("Refresh", AxHost.ActiveXInvokeKind.MethodInvoke);
		    }
		    ocx.Refresh();
	    }
       
    
	    /// <summary>
	    /// Hooks the multicaster to the control's __Oscilloscope event interface and depends on ocx
	    /// already being set. Any exception is swallowed, so a failed connection leaves the events
	    /// silently never raised.
	    /// </summary>
	    protected override void CreateSink()
	    {
		    try
		    {
			    eventMulticaster = new AxOscilloscopeEventMulticaster(this);
			    cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(Oscilloscope2D.__Oscilloscope));
		    }
	     	 catch (Exception)
		    {
		    }
	    }
	    
	    /// <summary>
	    /// Closes the event connection. Errors, including a null cookie left by a failed
	    /// CreateSink, are swallowed so that teardown continues.
	    /// </summary>
	    protected override void DetachSink()
	    {
		    try
		    {
			    cookie.Disconnect();
		    }
		    catch (Exception)
		    {
		    }
	    }
	    
	    /// <summary>
	    /// Casts the object from GetOcx to the control's typed interface. If this throws, the error
	    /// is swallowed and ocx stays null, so every member afterwards throws
	    /// InvalidActiveXStateException.
	    /// </summary>
	    protected override void AttachInterfaces()
	    {
		    try
		    {
				ocx = (Oscilloscope2D._Oscilloscope) GetOcx();
		    }
		    catch (Exception)
		    {
		    }
	    }


	    /// <summary>
	    /// Each RaiseOn method invokes its handlers with the given sender and arguments, in the
	    /// order they were added, and does nothing when no handler is attached.
	    /// </summary>
	    internal void RaiseOnClickEvent(object sender, EventArgs e)
	    {
		    if (ClickEventEvent != null)
		    {
				ClickEventEvent(sender, e);
		    }
	    }
	    
	    internal void RaiseOnDblclick(object sender, EventArgs e)
	    {
		    if (DblclickEvent != null)
		    {
				DblclickEvent(sender, e);
		    }
	    }
	    
	    /// <summary>
	    /// The mouse event object is passed to handlers as received, without copying or converting
	    /// its fields.
	    /// </summary>
	    internal void RaiseOnMouseDownEvent(object sender, __Oscilloscope_MouseDownEvent e)
	    {
		    if (MouseDownEventEvent != null)
		    {
				MouseDownEventEvent(sender, e);
		    }
	    }
	    
	    internal void RaiseOnMouseMoveEvent(object sender, __Oscilloscope_MouseMoveEvent e)
	    {
		    if (MouseMoveEventEvent != null)
		    {
				MouseMoveEventEvent(sender, e);
		    }
	    }
	    
	    internal void RaiseOnMouseUpEvent(object sender, __Oscilloscope_MouseUpEvent e)
	    {
		    if (MouseUpEventEvent != null)
		    {
				MouseUpEventEvent(sender, e);
		    }
	    }
    }
}
