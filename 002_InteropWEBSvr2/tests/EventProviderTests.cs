/*
 * Tests the generated COM event providers without a native server. A fake connection point records
 * each sink the provider advises, and each test calls that sink directly as the server would. The
 * tests check that the managed handler gets the arguments and that ref values flow back.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.Remoting.Messaging;
using System.Runtime.Remoting.Proxies;
using Interop.WEBSvr2;
using Xunit;

public class EventProviderTests
{
    // Stands in for the server's connection points: it keeps each advised sink under its cookie.
    class ConnectionPoints : UCOMIConnectionPointContainer, UCOMIConnectionPoint
    {
        /// <summary>
        /// Keyed by cookie, so a test can pick the sink behind a given handler; the entry count is
        /// the number of sinks still advised.
        /// </summary>
        public readonly Dictionary<int, object> Sinks = new Dictionary<int, object>();
        /// <summary>
        /// Holds the IID from the last FindConnectionPoint call, so a test can check which events
        /// interface the provider asked for.
        /// </summary>
        public Guid Asked;
        int next;

        /// <summary>
        /// Returns itself, so one object acts as both the container and the single connection
        /// point.
        /// </summary>
        public void FindConnectionPoint(ref Guid riid, out UCOMIConnectionPoint ppCP) { Asked = riid; ppCP = this; }
        /// <summary>
        /// Cookies count up from 1 within each test, because xUnit builds a new class instance, and
        /// with it a fresh server, for each test.
        /// </summary>
        public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = ++next; Sinks.Add(pdwCookie, pUnkSink); }
        /// <summary>
        /// Fails the test if the provider unadvises a cookie it never got or has already released.
        /// </summary>
        public void Unadvise(int dwCookie) { Assert.True(Sinks.Remove(dwCookie)); }
        public void EnumConnectionPoints(out UCOMIEnumConnectionPoints ppEnum) { throw new NotSupportedException(); }
        public void GetConnectionInterface(out Guid pIID) { throw new NotSupportedException(); }
        public void GetConnectionPointContainer(out UCOMIConnectionPointContainer ppCPC) { throw new NotSupportedException(); }
        public void EnumConnections(out UCOMIEnumConnections ppEnum) { throw new NotSupportedException(); }
    }

    // An object of the given interface that the handlers only pass along.
    class Opaque : RealProxy
    {
        /// <summary>
        /// Invoke throws, so any member call on the proxy fails; the tests only compare object
        /// identity.
        /// </summary>
        public Opaque(Type type) : base(type) { }
        public override IMessage Invoke(IMessage msg) { throw new NotSupportedException(); }
    }

    readonly ConnectionPoints server = new ConnectionPoints();

    // Joined as the runtime joins a COM event interface to its provider.
    T Events<T>()
    {
        var join = (ComEventInterfaceAttribute)typeof(T).GetCustomAttributes(typeof(ComEventInterfaceAttribute), false).Single();
        // NonPublic is included so a non-public provider constructor is also found; it takes the
        // server as its one argument.
        return (T)Activator.CreateInstance(join.EventProvider, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, new object[] { server }, null);
    }

    [Fact]
    public void PageRequestedHandlerGetsTheServersRequestAndResponse()
    {
        var request = (Request)new Opaque(typeof(Request)).GetTransparentProxy();
        var response = (Response)new Opaque(typeof(Response)).GetTransparentProxy();
        Request gotRequest = null;
        Response gotResponse = null;
        Events<DServer_events_Event>().PageRequested += (rq, rs) => { gotRequest = rq; gotResponse = rs; };

        Assert.Equal(typeof(DServer_events).GUID, server.Asked);
        ((DServer_events)server.Sinks.Values.Single()).PageRequested(request, response);

        Assert.Same(request, gotRequest);
        Assert.Same(response, gotResponse);
    }

    [Fact]
    public void DebugASPPageHandlerValueGoesBackToTheServer()
    {
        // The handler's assignment to the ref parameter must reach the caller's variable through
        // the sink.
        Events<DServer_events_Event>().DebugASPPage += (ref bool start) => start = true;

        bool startDebugger = false;
        ((DServer_events)server.Sinks.Values.Single()).DebugASPPage(ref startDebugger);

        Assert.True(startDebugger);
    }

    [Fact]
    public void RemovingOneOfTwoHandlersUnadvisesOnlyItsOwnSink()
    {
        var events = Events<DServer_events_Event>();
        var called = new List<string>();
        DServer_events_PageRequestedEventHandler first = (rq, rs) => called.Add("first");
        DServer_events_PageRequestedEventHandler second = (rq, rs) => called.Add("second");
        events.PageRequested += first;
        events.PageRequested += second;

        events.PageRequested -= first;

        // The first handler got cookie 1 and the second got cookie 2, so only key 2 may remain.
        Assert.Equal(new[] { 2 }, server.Sinks.Keys);
        ((DServer_events)server.Sinks[2]).PageRequested(null, null);
        Assert.Equal(new[] { "second" }, called);
    }

    [Fact]
    public void RemovingAHandlerBeforeAnyIsAddedDoesNothing()
    {
        var events = Events<DServer_events_Event>();
        // With no sink advised, a removal must not call Unadvise, whose assertion would fail on
        // the empty dictionary.
        events.PageRequested -= (rq, rs) => { };
        events.DebugASPPage -= (ref bool start) => { };
        Events<DTextParser_events_Event>().Parse -= (int start, int end, ref string marked) => { };

        Assert.Empty(server.Sinks);
    }

    [Fact]
    public void ParseHandlerReplacesTheMarkedString()
    {
        // "name" with start 3 and end 7 becomes "NAME" + 3 + 7, that is "NAME37", and the sink's
        // caller must see that value.
        Events<DTextParser_events_Event>().Parse += (int start, int end, ref string marked) => marked = marked.ToUpper() + start + end;

        Assert.Equal(typeof(DTextParser_events).GUID, server.Asked);
        string text = "name";
        ((DTextParser_events)server.Sinks.Values.Single()).Parse(3, 7, ref text);

        Assert.Equal("NAME37", text);
    }
}
