namespace OLXLib
{

/// <summary>
/// Event provider the runtime creates for ViewCtlEvents_Event with the control object. Adding a
/// handler advises a new sink for it on the control's ViewCtlEvents connection point; removing the
/// handler unadvises that sink by the cookie the control gave it.
/// </summary>
internal sealed class ViewCtlEvents_EventProvider : OLXLib.ViewCtlEvents_Event
{
private readonly System.Runtime.InteropServices.ComTypes.IConnectionPointContainer container;
private System.Runtime.InteropServices.ComTypes.IConnectionPoint point;
private readonly System.Collections.Generic.List<OLXLib.ViewCtlEvents_SinkHelper> sinks = new System.Collections.Generic.List<OLXLib.ViewCtlEvents_SinkHelper>();

public ViewCtlEvents_EventProvider(object control)
{
container = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)control;
}

private void Advise(System.Delegate handler)
{
lock (sinks)
{
if (point == null)
{
System.Guid iid = typeof(OLXLib.ViewCtlEvents).GUID;
container.FindConnectionPoint(ref iid, out point);
}
OLXLib.ViewCtlEvents_SinkHelper sink = new OLXLib.ViewCtlEvents_SinkHelper(handler);
point.Advise(sink, out sink.Cookie);
sinks.Add(sink);
}
}

private void Unadvise(System.Delegate handler)
{
lock (sinks)
{
int i = sinks.FindIndex(s => s.Handler == handler);
if (i < 0)
{
return;
}
point.Unadvise(sinks[i].Cookie);
sinks.RemoveAt(i);
}
}

public event OLXLib.ViewCtlEvents_BeforeViewSwitchEventHandler BeforeViewSwitch
{
add { Advise(value); }
remove { Unadvise(value); }
}

public event OLXLib.ViewCtlEvents_ViewSwitchEventHandler ViewSwitch
{
add { Advise(value); }
remove { Unadvise(value); }
}

public event OLXLib.ViewCtlEvents_ActivateEventHandler Activate
{
add { Advise(value); }
remove { Unadvise(value); }
}

public event OLXLib.ViewCtlEvents_SelectionChangeEventHandler SelectionChange
{
add { Advise(value); }
remove { Unadvise(value); }
}
}

/// <summary>
/// Event adapter: the object the control calls through ViewCtlEvents. ClassInterfaceType.None
/// makes COM reach it only through that interface, by the DispIds it declares. Each sink serves one
/// handler, and a call for another event does nothing.
/// </summary>
[System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
[System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
public sealed class ViewCtlEvents_SinkHelper : OLXLib.ViewCtlEvents
{
internal readonly System.Delegate Handler;
internal int Cookie;

internal ViewCtlEvents_SinkHelper(System.Delegate handler)
{
Handler = handler;
}

/// <summary>
/// Cancel goes to the handler by reference, so what it sets returns to the control.
/// </summary>
public void BeforeViewSwitch(string newView, ref bool Cancel)
{
(Handler as OLXLib.ViewCtlEvents_BeforeViewSwitchEventHandler)?.Invoke(newView, ref Cancel);
}

public void ViewSwitch()
{
(Handler as OLXLib.ViewCtlEvents_ViewSwitchEventHandler)?.Invoke();
}

public void Activate()
{
(Handler as OLXLib.ViewCtlEvents_ActivateEventHandler)?.Invoke();
}

public void SelectionChange()
{
(Handler as OLXLib.ViewCtlEvents_SelectionChangeEventHandler)?.Invoke();
}
}
}
