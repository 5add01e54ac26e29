/*
 * Tests the event providers against EventSource, a managed connection point container that records
 * each Advise and Unadvise. Each test wraps an EventSource in a provider and adds handlers through
 * the .NET event interface. It then plays the component by calling event methods directly on the
 * advised sinks. Finally it checks what reached the handlers, what came back through the ref
 * cancel argument, and which cookies were advised and unadvised.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices.ComTypes;
using MailBee;
using Xunit;

// The event source the component would be: a connection point container with one connection
// point per event interface, which hands each advised sink a cookie and raises events on them.
class EventSource : IConnectionPointContainer {
    /// <summary>
    /// Points are keyed by event interface IID. A point is created only on first lookup, so it
    /// exists only after a provider has asked for it while adding a handler.
    /// </summary>
    public readonly Dictionary<Guid, Point> Points = new Dictionary<Guid, Point>();

    public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) {
        Point point;
        // An unknown IID gets a fresh point instead of failing. This is what lets the POP3 and
        // SMTP providers share one source.
        if (!Points.TryGetValue(riid, out point)) Points[riid] = point = new Point();
        ppCP = point;
    }
    public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotImplementedException(); }

    public class Point : IConnectionPoint {
        /// <summary>
        /// Maps each live cookie to the sink advised under it. Unadvise removes the entry.
        /// </summary>
        public readonly Dictionary<int, object> Sinks = new Dictionary<int, object>();
        /// <summary>
        /// Holds every unadvised cookie in call order, so a test can assert exactly which cookie a
        /// removal used.
        /// </summary>
        public readonly List<int> Unadvised = new List<int>();
        /// <summary>
        /// Cookies start at 42 and rise by one per Advise: the first sink on a point gets 42, the
        /// second 43. A cookie is never handed out twice by one point.
        /// </summary>
        int next = 41;
        public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = ++next; Sinks[pdwCookie] = pUnkSink; }
        public void Unadvise(int dwCookie) { Unadvised.Add(dwCookie); Sinks.Remove(dwCookie); }
        public void GetConnectionInterface(out Guid pIID) { throw new NotImplementedException(); }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { throw new NotImplementedException(); }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotImplementedException(); }
    }

    /// <summary>
    /// Looks the point up by T's GUID, so this throws KeyNotFoundException when no handler for that
    /// interface was ever added. Each advised sink is cast to T, the way the component would call
    /// it.
    /// </summary>
    public IEnumerable<T> Sinks<T>() {
        foreach (object sink in Points[typeof(T).GUID].Sinks.Values) yield return (T)sink;
    }
}

public class EventProviderTests {
    [Fact]
    public void Imap4HandlerReceivesTheAlertAndHandsCancelBack() {
        var source = new EventSource();
        _IIMAP4Events_Event events = new _IIMAP4Events_EventProvider(source);
        string alert = null;
        events.OnAlert += (string text, ref bool cancel) => { alert = text; cancel = true; };

        bool cancelled = false;
        // The test calls the sink as the component would. The handler sets cancel to true, and
        // that value comes back to the caller through the ref argument.
        foreach (var sink in source.Sinks<_IIMAP4Events>()) sink.OnAlert("Mailbox full", ref cancelled);

        Assert.Equal("Mailbox full", alert);
        Assert.True(cancelled);
    }

    [Fact]
    public void Pop3AndSmtpHandlersReceiveTheirArguments() {
        var source = new EventSource();
        _IPOP3Events_Event pop3 = new _IPOP3Events_EventProvider(source);
        // The two providers ask for different IIDs, so each gets its own point and its own cookie
        // counter.
        _ISMTPEvents_Event smtp = new _ISMTPEvents_EventProvider(source);
        var seen = new List<string>();
        pop3.OnReceiveProgress += (int percent, int bytes, ref bool cancel) => seen.Add("progress " + percent + " " + bytes);
        smtp.OnSendComplete += failed => seen.Add("complete " + failed);

        bool cancelled = false;
        foreach (var sink in source.Sinks<_IPOP3Events>()) sink.OnReceiveProgress(50, 1024, ref cancelled);
        foreach (var sink in source.Sinks<_ISMTPEvents>()) sink.OnSendComplete(true);

        Assert.Equal(new[] { "progress 50 1024", "complete True" }, seen);
        // cancelled stays false because neither handler writes to its cancel argument.
        Assert.False(cancelled);
    }

    [Fact]
    public void RemovingAHandlerUnadvisesWithTheKeptCookie() {
        var source = new EventSource();
        _IIMAP4Events_Event events = new _IIMAP4Events_EventProvider(source);
        _IIMAP4Events_OnStatusChangeEventHandler first = (int s, int t, int e, ref bool c) => { };
        _IIMAP4Events_OnStatusChangeEventHandler second = (int s, int t, int e, ref bool c) => { };
        events.OnStatusChange += first;
        events.OnStatusChange += second;
        var point = source.Points[typeof(_IIMAP4Events).GUID];
        int secondCookie = 0;
        // The cookie that belongs to the second handler is found by comparing each helper's
        // delegate field with it.
        foreach (var pair in point.Sinks)
            if (((_IIMAP4Events_SinkHelper)pair.Value).m_OnStatusChangeDelegate == second) secondCookie = pair.Key;

        events.OnStatusChange -= second;

        // Exactly one Unadvise happens, and it uses the second handler's cookie. With the counter
        // above, first is 42 and second is 43.
        Assert.Equal(new[] { secondCookie }, point.Unadvised);
        var left = Assert.Single(point.Sinks);
        // The helper that stays still stores the same cookie it was advised under, so a later
        // removal would unadvise the right connection.
        Assert.Equal(left.Key, ((_IIMAP4Events_SinkHelper)left.Value).m_dwCookie);
    }

    [Fact]
    public void AnEventWithNoHandlerLeavesCancelAsItCame() {
        var source = new EventSource();
        _ISMTPEvents_Event smtp = new _ISMTPEvents_EventProvider(source);
        // Only OnSendStart has a handler, so the one advised helper is called below on events that
        // have no handler.
        smtp.OnSendStart += (ref bool cancel) => cancel = true;

        // Starting cancel at true and then at false checks that an event with no handler neither
        // sets nor clears it.
        bool cancelled = true;
        foreach (var sink in source.Sinks<_ISMTPEvents>()) sink.OnSendData(10, 20, ref cancelled);
        Assert.True(cancelled);
        cancelled = false;
        foreach (var sink in source.Sinks<_ISMTPEvents>()) sink.OnSendProgress(10, ref cancelled);
        Assert.False(cancelled);
    }
}
