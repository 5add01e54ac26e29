/*
 * Declares the managed view of the mail component's COM types and connects .NET event handlers to
 * its outgoing event interfaces. Adding a handler to one of the _Event interfaces goes to a
 * provider. The provider finds the connection point for that interface's IID once, creates a new
 * sink helper for the handler, advises it, stores the returned cookie in the helper and keeps the
 * helper in a list. Removing a handler finds the first helper holding that delegate and unadvises
 * it by its stored cookie. Dispose unadvises all remaining helpers. A lock on the provider
 * serializes these three steps.
 */
namespace MailBee {
    using System;
    using System.Collections.Generic;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// The coclass interface: "new IMAP4()" creates an IMAP4Class, and its events come through
    /// _IIMAP4Events_Event.
    /// </summary>
    [Guid("47D7E9AA-7185-4585-88EF-E7E5B3EADEB3")]
    [CoClass(typeof(IMAP4Class))]
    [ComImport()]
    public interface IMAP4 : IIMAP4, _IIMAP4Events_Event {
    }

    /// <summary>
    /// Declares no members, so managed code can hold and pass these objects but cannot call
    /// anything through this interface.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("48F33507-4F9A-4450-AC65-8813E5AA8D89")]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface Envelopes {
    }

    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("E51B95B7-5095-4EA2-9A9A-10AD7856F60A")]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface Message {
    }

    /// <summary>
    /// A mailbox collection, enumerated through IMailboxes.
    /// </summary>
    [Guid("421726B2-AD73-40BE-8F94-0143F451198E")]
    [ComImport()]
    public interface Mailboxes : IMailboxes {
    }

    /// <summary>
    /// The outgoing (source) interfaces the component calls. Each method's DispId is the one the
    /// component raises the event with; the order is that of the sink helpers.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("222BDBB4-308B-4625-B5FA-A658F930F77D")]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface _IPOP3Events {
        /// <summary>
        /// The cancel argument is marshalled both ways, so a value a handler writes is returned to
        /// the component that raised the event.
        /// </summary>
        [DispId(1)] void OnReceiveStart([In] int a_nTotalSize, [In, Out] ref bool a_bCancel);
        [DispId(2)] void OnReceiveProgress([In] int a_nPercentageComplete, [In] int a_nBytesReceived, [In, Out] ref bool a_bCancel);
        [DispId(3)] void OnReceiveComplete([In] int a_nSumTotalBytesReceived, [In, Out] ref bool a_bCancel);
        [DispId(4)] void OnMessageComplete([In] int a_nMessageNumber, [In, Out] ref bool a_bCancel);
    }

    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("6228D47F-8606-41F2-83CC-A140D1E8CFFD")]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface _ISMTPEvents {
        [DispId(1)] void OnMessageReady([In, Out] ref bool a_bCancel);
        [DispId(2)] void OnSendStart([In, Out] ref bool a_bCancel);
        [DispId(3)] void OnSendProgress([In] int a_nPercentageComplete, [In, Out] ref bool a_bCancel);
        /// <summary>
        /// This is the only event in the three source interfaces that has no cancel argument. A
        /// handler can only observe it.
        /// </summary>
        [DispId(4)] void OnSendComplete([In] bool a_bFailed);
        [DispId(5)] void OnSendData([In] int a_nBytesSent, [In] int a_nSumTotalBytesSent, [In, Out] ref bool a_bCancel);
        [DispId(6)] void OnReceiveData([In] int a_nBytesReceived, [In] int a_nSumTotalBytesReceived, [In, Out] ref bool a_bCancel);
    }

    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("80D48A79-70B4-4995-B4E0-52AAC2AEE1A5")]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface _IIMAP4Events {
        [DispId(1)] void OnReceiveData([In] int a_nSizeInBytes, [In, Out] ref bool a_bCancel);
        [DispId(2)] void OnStatusChange([In] int a_nStatus, [In] int a_nTransactionCode, [In] int a_nError, [In, Out] ref bool a_bCancel);
        /// <summary>
        /// The alert text arrives as a BSTR and is marshalled to a managed string before the
        /// handler sees it.
        /// </summary>
        [DispId(3)] void OnAlert([In, MarshalAs(UnmanagedType.BStr)] string a_sAlertText, [In, Out] ref bool a_bCancel);
    }

    /// <summary>
    /// Each delegate takes the same parameters, in the same order, as its source method, including
    /// the ref cancel flag. ComVisible(false) keeps the delegates out of what COM sees.
    /// </summary>
    [ComVisible(false)] public delegate void _IPOP3Events_OnReceiveStartEventHandler(int a_nTotalSize, ref bool a_bCancel);
    [ComVisible(false)] public delegate void _IPOP3Events_OnReceiveProgressEventHandler(int a_nPercentageComplete, int a_nBytesReceived, ref bool a_bCancel);
    [ComVisible(false)] public delegate void _IPOP3Events_OnReceiveCompleteEventHandler(int a_nSumTotalBytesReceived, ref bool a_bCancel);
    [ComVisible(false)] public delegate void _IPOP3Events_OnMessageCompleteEventHandler(int a_nMessageNumber, ref bool a_bCancel);
    [ComVisible(false)] public delegate void _ISMTPEvents_OnMessageReadyEventHandler(ref bool a_bCancel);
    [ComVisible(false)] public delegate void _ISMTPEvents_OnSendStartEventHandler(ref bool a_bCancel);
    [ComVisible(false)] public delegate void _ISMTPEvents_OnSendProgressEventHandler(int a_nPercentageComplete, ref bool a_bCancel);
    [ComVisible(false)] public delegate void _ISMTPEvents_OnSendCompleteEventHandler(bool a_bFailed);
    [ComVisible(false)] public delegate void _ISMTPEvents_OnSendDataEventHandler(int a_nBytesSent, int a_nSumTotalBytesSent, ref bool a_bCancel);
    [ComVisible(false)] public delegate void _ISMTPEvents_OnReceiveDataEventHandler(int a_nBytesReceived, int a_nSumTotalBytesReceived, ref bool a_bCancel);
    [ComVisible(false)] public delegate void _IIMAP4Events_OnReceiveDataEventHandler(int a_nSizeInBytes, ref bool a_bCancel);
    [ComVisible(false)] public delegate void _IIMAP4Events_OnStatusChangeEventHandler(int a_nStatus, int a_nTransactionCode, int a_nError, ref bool a_bCancel);
    [ComVisible(false)] public delegate void _IIMAP4Events_OnAlertEventHandler(string a_sAlertText, ref bool a_bCancel);

    /// <summary>
    /// The .NET events of each source interface. ComEventInterface names the provider that the
    /// runtime creates over the component's connection point container when a handler is added.
    /// </summary>
    [ComEventInterface(typeof(_IPOP3Events), typeof(_IPOP3Events_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _IPOP3Events_Event {
        /// <summary>
        /// A handler added here goes to the provider's add accessor, which advises one new sink
        /// helper for it.
        /// </summary>
        event _IPOP3Events_OnReceiveStartEventHandler OnReceiveStart;
        event _IPOP3Events_OnReceiveProgressEventHandler OnReceiveProgress;
        event _IPOP3Events_OnReceiveCompleteEventHandler OnReceiveComplete;
        event _IPOP3Events_OnMessageCompleteEventHandler OnMessageComplete;
    }

    [ComEventInterface(typeof(_ISMTPEvents), typeof(_ISMTPEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _ISMTPEvents_Event {
        event _ISMTPEvents_OnMessageReadyEventHandler OnMessageReady;
        event _ISMTPEvents_OnSendStartEventHandler OnSendStart;
        event _ISMTPEvents_OnSendProgressEventHandler OnSendProgress;
        event _ISMTPEvents_OnSendCompleteEventHandler OnSendComplete;
        event _ISMTPEvents_OnSendDataEventHandler OnSendData;
        event _ISMTPEvents_OnReceiveDataEventHandler OnReceiveData;
    }

    [ComEventInterface(typeof(_IIMAP4Events), typeof(_IIMAP4Events_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _IIMAP4Events_Event {
        event _IIMAP4Events_OnReceiveDataEventHandler OnReceiveData;
        event _IIMAP4Events_OnStatusChangeEventHandler OnStatusChange;
        event _IIMAP4Events_OnAlertEventHandler OnAlert;
    }

    /// <summary>
    /// What the event providers share. Each added handler gets a sink helper of its own, advised
    /// on the source's connection point for the event interface; the cookie Advise gives is kept
    /// in the helper's m_dwCookie, and removing the handler unadvises the helper with it.
    /// </summary>
    internal abstract class _EventProvider<TSink> : IDisposable where TSink : class {
        /// <summary>
        /// Set once in the constructor. It is used only to find the connection point, lazily, on
        /// the first AddHandler.
        /// </summary>
        private readonly IConnectionPointContainer m_ConnectionPointContainer;
        private readonly Guid m_iid;
        /// <summary>
        /// Stays null until the first handler is added. RemoveHandler and Dispose never touch it
        /// while the helper list is empty, so no null dereference can occur before then.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Holds one helper per added handler, in add order. A handler added twice has two helpers
        /// and two cookies.
        /// </summary>
        private readonly List<TSink> m_aEventSinkHelpers = new List<TSink>();

        protected _EventProvider(object pointContainer, Guid iid) {
            // The cast fails at construction if the object is not a connection point container,
            // and not later when a handler is added.
            m_ConnectionPointContainer = (IConnectionPointContainer)pointContainer;
            m_iid = iid;
        }

        protected abstract TSink NewSinkHelper();
        protected abstract int Cookie(TSink sink);
        protected abstract void SetCookie(TSink sink, int cookie);

        protected void AddHandler(Action<TSink> setDelegate) {
            lock (this) {
                if (m_ConnectionPoint == null) {
                    // FindConnectionPoint takes its IID by ref, and a readonly field cannot be
                    // passed by ref outside the constructor, so the IID is copied to a local
                    // first.
                    Guid iid = m_iid;
                    m_ConnectionPointContainer.FindConnectionPoint(ref iid, out m_ConnectionPoint);
                }
                TSink sink = NewSinkHelper();
                int cookie;
                // If Advise throws, the helper is never stored and gets no cookie, so the list
                // holds only helpers that were actually advised.
                m_ConnectionPoint.Advise(sink, out cookie);
                // The cookie is stored in the helper itself. RemoveHandler and Dispose later read
                // it back through Cookie to unadvise the matching connection.
                SetCookie(sink, cookie);
                // The callback assigns the handler to this helper's field for the one event being
                // added; the helper's other delegate fields are left as they are.
                setDelegate(sink);
                m_aEventSinkHelpers.Add(sink);
            }
        }

        protected void RemoveHandler(Predicate<TSink> holdsDelegate) {
            lock (this) {
                // Find returns the first helper in add order whose delegate matches. Removing a
                // handler that was added twice therefore unadvises only the earlier of its two
                // helpers.
                TSink sink = m_aEventSinkHelpers.Find(holdsDelegate);
                // A handler that was never added, or was already removed, returns here with no
                // Unadvise call.
                if (sink == null) return;
                // The helper leaves the list before Unadvise, so it is gone from the list even if
                // Unadvise then throws.
                m_aEventSinkHelpers.Remove(sink);
                m_ConnectionPoint.Unadvise(Cookie(sink));
            }
        }

        public void Dispose() {
            lock (this) {
                // Unadvises each remaining helper in add order. With no helpers this does nothing,
                // so a second Dispose is harmless.
                foreach (TSink sink in m_aEventSinkHelpers) m_ConnectionPoint.Unadvise(Cookie(sink));
                m_aEventSinkHelpers.Clear();
            }
        }
    }

    internal sealed class _IPOP3Events_EventProvider : _EventProvider<_IPOP3Events_SinkHelper>, _IPOP3Events_Event {
        /// <summary>
        /// typeof(...).GUID yields the IID from the interface's Guid attribute, which is the key
        /// the connection point container is asked for.
        /// </summary>
        public _IPOP3Events_EventProvider(object pointContainer) : base(pointContainer, typeof(_IPOP3Events).GUID) { }
        protected override _IPOP3Events_SinkHelper NewSinkHelper() { return new _IPOP3Events_SinkHelper(); }
        /// <summary>
        /// Cookie and SetCookie give the shared base class access to the helper's m_dwCookie field,
        /// which it cannot name itself.
        /// </summary>
        protected override int Cookie(_IPOP3Events_SinkHelper sink) { return sink.m_dwCookie; }
        protected override void SetCookie(_IPOP3Events_SinkHelper sink, int cookie) { sink.m_dwCookie = cookie; }

        public event _IPOP3Events_OnReceiveStartEventHandler OnReceiveStart {
            // Each add advises a new helper whose only set delegate is value. Each remove matches
            // by delegate equality on that same field.
            add { AddHandler(s => s.m_OnReceiveStartDelegate = value); }
            remove { RemoveHandler(s => s.m_OnReceiveStartDelegate == value); }
        }
        public event _IPOP3Events_OnReceiveProgressEventHandler OnReceiveProgress {
            add { AddHandler(s => s.m_OnReceiveProgressDelegate = value); }
            remove { RemoveHandler(s => s.m_OnReceiveProgressDelegate == value); }
        }
        public event _IPOP3Events_OnReceiveCompleteEventHandler OnReceiveComplete {
            add { AddHandler(s => s.m_OnReceiveCompleteDelegate = value); }
            remove { RemoveHandler(s => s.m_OnReceiveCompleteDelegate == value); }
        }
        public event _IPOP3Events_OnMessageCompleteEventHandler OnMessageComplete {
            add { AddHandler(s => s.m_OnMessageCompleteDelegate = value); }
            remove { RemoveHandler(s => s.m_OnMessageCompleteDelegate == value); }
        }
    }

    internal sealed class _ISMTPEvents_EventProvider : _EventProvider<_ISMTPEvents_SinkHelper>, _ISMTPEvents_Event {
        /// <summary>
        /// This provider asks for the _ISMTPEvents IID, so its helpers sit on a connection point
        /// separate from the POP3 and IMAP4 ones, even over the same container.
        /// </summary>
        public _ISMTPEvents_EventProvider(object pointContainer) : base(pointContainer, typeof(_ISMTPEvents).GUID) { }
        protected override _ISMTPEvents_SinkHelper NewSinkHelper() { return new _ISMTPEvents_SinkHelper(); }
        protected override int Cookie(_ISMTPEvents_SinkHelper sink) { return sink.m_dwCookie; }
        protected override void SetCookie(_ISMTPEvents_SinkHelper sink, int cookie) { sink.m_dwCookie = cookie; }

        public event _ISMTPEvents_OnMessageReadyEventHandler OnMessageReady {
            // Two helpers can hold the same handler in different fields only if it was added to
            // two events. Each remove checks only the field for its own event.
            add { AddHandler(s => s.m_OnMessageReadyDelegate = value); }
            remove { RemoveHandler(s => s.m_OnMessageReadyDelegate == value); }
        }
        public event _ISMTPEvents_OnSendStartEventHandler OnSendStart {
            add { AddHandler(s => s.m_OnSendStartDelegate = value); }
            remove { RemoveHandler(s => s.m_OnSendStartDelegate == value); }
        }
        public event _ISMTPEvents_OnSendProgressEventHandler OnSendProgress {
            add { AddHandler(s => s.m_OnSendProgressDelegate = value); }
            remove { RemoveHandler(s => s.m_OnSendProgressDelegate == value); }
        }
        public event _ISMTPEvents_OnSendCompleteEventHandler OnSendComplete {
            add { AddHandler(s => s.m_OnSendCompleteDelegate = value); }
            remove { RemoveHandler(s => s.m_OnSendCompleteDelegate == value); }
        }
        public event _ISMTPEvents_OnSendDataEventHandler OnSendData {
            add { AddHandler(s => s.m_OnSendDataDelegate = value); }
            remove { RemoveHandler(s => s.m_OnSendDataDelegate == value); }
        }
        public event _ISMTPEvents_OnReceiveDataEventHandler OnReceiveData {
            // This event and the IMAP4 OnReceiveData event share a name but belong to different
            // interfaces, so each is advised on its own connection point.
            add { AddHandler(s => s.m_OnReceiveDataDelegate = value); }
            remove { RemoveHandler(s => s.m_OnReceiveDataDelegate == value); }
        }
    }

    internal sealed class _IIMAP4Events_EventProvider : _EventProvider<_IIMAP4Events_SinkHelper>, _IIMAP4Events_Event {
        /// <summary>
        /// The IID comes from _IIMAP4Events, and the tests look the point up under this same key.
        /// </summary>
        public _IIMAP4Events_EventProvider(object pointContainer) : base(pointContainer, typeof(_IIMAP4Events).GUID) { }
        protected override _IIMAP4Events_SinkHelper NewSinkHelper() { return new _IIMAP4Events_SinkHelper(); }
        protected override int Cookie(_IIMAP4Events_SinkHelper sink) { return sink.m_dwCookie; }
        protected override void SetCookie(_IIMAP4Events_SinkHelper sink, int cookie) { sink.m_dwCookie = cookie; }

        public event _IIMAP4Events_OnReceiveDataEventHandler OnReceiveData {
            add { AddHandler(s => s.m_OnReceiveDataDelegate = value); }
            remove { RemoveHandler(s => s.m_OnReceiveDataDelegate == value); }
        }
        public event _IIMAP4Events_OnStatusChangeEventHandler OnStatusChange {
            // Each handler added here is stored in m_OnStatusChangeDelegate of its own helper. The
            // removal predicate compares that field with value.
            add { AddHandler(s => s.m_OnStatusChangeDelegate = value); }
            remove { RemoveHandler(s => s.m_OnStatusChangeDelegate == value); }
        }
        public event _IIMAP4Events_OnAlertEventHandler OnAlert {
            // A handler added here is called through the helper when the component raises OnAlert,
            // and the cancel value it writes is returned through the ref argument.
            add { AddHandler(s => s.m_OnAlertDelegate = value); }
            remove { RemoveHandler(s => s.m_OnAlertDelegate == value); }
        }
    }
}
