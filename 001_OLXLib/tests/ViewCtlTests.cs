/*
 * Checks the event plumbing and the DispId bindings without any registered control. The first test
 * builds the event provider the runtime would create over a managed Control that is both
 * connection point container and point. It then adds handlers, fires events straight at the
 * advised sinks and removes the handlers again. The second test matches every public method of
 * ViewCtlClass to a same-named IViewCtl method with an equal DispId.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using OLXLib;
using Xunit;

public class ViewCtlTests
{
    // Plays the control's side of the events: one connection point that keeps the advised sinks.
    class Control : IConnectionPointContainer, IConnectionPoint
    {
        public Guid Asked;
        public readonly Dictionary<int, ViewCtlEvents> Sinks = new Dictionary<int, ViewCtlEvents>();
        /// <summary>
        /// Cookies start at 1 and rise, so each sink gets its own. Unadvise asserts the cookie is
        /// still held, so a wrong or repeated unadvise fails the test.
        /// </summary>
        int next = 1;

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) { Asked = riid; ppCP = this; }
        public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = next++; Sinks.Add(pdwCookie, (ViewCtlEvents)pUnkSink); }
        public void Unadvise(int dwCookie) { Assert.True(Sinks.Remove(dwCookie)); }
        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotSupportedException(); }
        public void GetConnectionInterface(out Guid pIID) { throw new NotSupportedException(); }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { throw new NotSupportedException(); }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotSupportedException(); }
    }

    [Fact]
    public void HandlersAreAdvisedReachedAndUnadvisedThroughTheProvider()
    {
        var control = new Control();
        // The provider type is read from the attribute, so the test exercises whatever type the
        // runtime would create for ViewCtlEvents_Event.
        var provider = typeof(ViewCtlEvents_Event).GetCustomAttribute<ComEventInterfaceAttribute>().EventProvider;
        var events = (ViewCtlEvents_Event)Activator.CreateInstance(provider, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, new object[] { control }, null);
        int selections = 0;
        string view = null;
        ViewCtlEvents_SelectionChangeEventHandler onSelection = () => selections++;
        ViewCtlEvents_BeforeViewSwitchEventHandler onSwitch = (string newView, ref bool cancel) => { view = newView; cancel = true; };

        events.SelectionChange += onSelection;
        events.BeforeViewSwitch += onSwitch;
        Assert.Equal(typeof(ViewCtlEvents).GUID, control.Asked);
        Assert.Equal(2, control.Sinks.Count);

        bool cancelled = false;
        // Both sinks get both calls, but each acts only for its own handler type, so two
        // SelectionChange calls leave selections at 1.
        foreach (var sink in control.Sinks.Values)
        {
            sink.SelectionChange();
            sink.BeforeViewSwitch("Address Cards", ref cancelled);
        }
        Assert.Equal(1, selections);
        Assert.Equal("Address Cards", view);
        Assert.True(cancelled);

        // Removing onSelection must unadvise only its own sink, and Single() throws unless exactly
        // one remains.
        events.SelectionChange -= onSelection;
        cancelled = false;
        control.Sinks.Values.Single().BeforeViewSwitch("Phone List", ref cancelled);
        Assert.True(cancelled);
        events.BeforeViewSwitch -= onSwitch;
        Assert.Empty(control.Sinks);
    }

    [Fact]
    public void EveryMethodOfTheClassHasItsDispIdOnIViewCtl()
    {
        // DeclaredOnly and the IsSpecialName filter leave out inherited object methods and
        // property or event accessors.
        var methods = typeof(ViewCtlClass).GetMethods(BindingFlags.Instance | BindingFlags.Public | BindingFlags.DeclaredOnly).Where(m => !m.IsSpecialName).ToList();
        foreach (var method in methods)
        {
            // GetMethod by name throws AmbiguousMatchException if IViewCtl ever overloads a name.
            var declared = typeof(IViewCtl).GetMethod(method.Name);
            Assert.True(declared != null, method.Name);
            Assert.Equal(method.GetCustomAttribute<DispIdAttribute>().Value, declared.GetCustomAttribute<DispIdAttribute>().Value);
        }
        // Every class method was found on the interface by a distinct name, so equal counts mean
        // IViewCtl has no extra method.
        Assert.Equal(methods.Count, typeof(IViewCtl).GetMethods().Length);
    }
}
