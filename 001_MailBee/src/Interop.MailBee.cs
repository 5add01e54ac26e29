/*
 * Declares managed bindings for a COM mail component so .NET code can drive an IMAP4 session.
 * IMAP4Class is a ComImport coclass whose extern members have no managed bodies, so creating it
 * starts the native object registered under the class GUID, and the runtime forwards each call to
 * that object. The class and the dual IIMAP4 interface declare the same operations with identical
 * DispIds and marshaling, so callers can bind early through the vtable or late through IDispatch.
 * Strings cross as BSTRs, and collections and messages come back as COM interface pointers. Events
 * from the component reach managed handlers through the _IIMAP4Events source interface.
 */
namespace MailBee {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Collections;


    /// <summary>
    /// Class implements _IIMAP4Events_Event interface
    /// </summary>
    [ComSourceInterfaces(typeof(_IIMAP4Events))]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("20E97D5E-5127-4874-87C9-D60B3F7D3BB0")]
    [ComImport()]
    public class IMAP4Class : IIMAP4, IMAP4, _IIMAP4Events_Event {
        /// <summary>
        /// InternalCall with MethodCodeType.Runtime means the runtime's COM call layer supplies the
        /// body, so the managed signature must match the native method exactly. The defaults are
        /// compile-time constants copied into each caller's call site. A call such as Connect()
        /// therefore sends an empty BSTR, port 0, and two more empty BSTRs, and the component
        /// decides what those mean. The bool comes back converted from the COM return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        public virtual extern bool Connect([In, MarshalAs(UnmanagedType.BStr)] string ServerName = "", [In] int PortNumber = 0, [In, MarshalAs(UnmanagedType.BStr)] string UserName = "", [In, MarshalAs(UnmanagedType.BStr)] string Password = "");
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        public virtual extern bool Disconnect();
        /// <summary>
        /// Takes a single mailbox name as a BSTR. ExamineMailbox below has the same shape under its
        /// own DispId (8).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(7)]
        public virtual extern bool SelectMailbox([In, MarshalAs(UnmanagedType.BStr)] string MailboxName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(8)]
        public virtual extern bool ExamineMailbox([In, MarshalAs(UnmanagedType.BStr)] string MailboxName);
        /// <summary>
        /// Because of the BStr return attribute, the component allocates the reply string, and the
        /// interop layer turns it into a managed string and frees the native copy. Command goes out
        /// unchanged, so any line endings or quoting must already be present in it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(9)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string SendCommand([In, MarshalAs(UnmanagedType.BStr)] string Command);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(13)]
        public virtual extern bool ClearLog();
        /// <summary>
        /// Shares First, Last and AsUID with RetrieveEnvelopes (DispId 44) and adds three optional
        /// arguments. Omitting them passes false, false and 0. The Envelopes result is a
        /// runtime-callable wrapper around a COM pointer, and its native object stays alive until
        /// the wrapper is collected or released with Marshal.ReleaseComObject.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(17)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Envelopes RetrieveEnvelopesEx([In] int First, [In] int Last, [In] bool AsUID, [In] bool AlsoGetBodyStructure = false, [In] bool AlsoGetMessagePreview = false, [In] int BodyPreviewSize = 0);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(18)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Message RetrieveSingleMessageHeaders([In] int Index, [In] bool AsUID, [In] int BodyPreviewSize = 0);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(19)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Message RetrieveSingleMessage([In] int Index, [In] bool AsUID);
        /// <summary>
        /// UnmanagedType.Struct on an object return means a VARIANT, so the managed value is
        /// whatever the runtime maps that variant to. For example, VT_EMPTY becomes null and a
        /// SAFEARRAY becomes a System.Array. Callers must test the type before casting. Condition
        /// defaults to the text ALL and Charset to an empty BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(20)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Search([In] bool AsUID, [In, MarshalAs(UnmanagedType.BStr)] string Condition = "ALL", [In, MarshalAs(UnmanagedType.BStr)] string Charset = "");
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(23)]
        public virtual extern int RetrieveTotalSize();
        /// <summary>
        /// Returns a Mailboxes interface pointer. Its items can be walked with foreach through the
        /// enumerator declared on IMailboxes below.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(24)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Mailboxes RetrieveMailboxes([In] bool SubscribedOnly = false);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(25)]
        public virtual extern bool DeleteMessages([In] int First, [In] int Last, [In] bool AsUID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(26)]
        public virtual extern bool Expunge();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(27)]
        public virtual extern bool ExpungeAndClose();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(28)]
        public virtual extern bool Subscribe([In, MarshalAs(UnmanagedType.BStr)] string MailboxName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(29)]
        public virtual extern bool Unsubscribe([In, MarshalAs(UnmanagedType.BStr)] string MailboxName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(30)]
        public virtual extern bool Ping();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(31)]
        public virtual extern bool CreateMailbox([In, MarshalAs(UnmanagedType.BStr)] string MailboxName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(32)]
        public virtual extern bool DeleteMailbox([In, MarshalAs(UnmanagedType.BStr)] string MailboxName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(33)]
        public virtual extern bool RenameMailbox([In, MarshalAs(UnmanagedType.BStr)] string OldName, [In, MarshalAs(UnmanagedType.BStr)] string NewName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(34)]
        public virtual extern bool CopyMessages([In, MarshalAs(UnmanagedType.BStr)] string MailboxName, [In] int First, [In] int Last, [In] bool AsUID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(44)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Envelopes RetrieveEnvelopes([In] int First, [In] int Last, [In] bool AsUID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(46)]
        public virtual extern int RetrieveMessagesSize([In] int First, [In] int Last, [In] bool AsUID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(48)]
        public virtual extern bool Abort();
        /// <summary>
        /// The whole message travels as one BSTR. Date, Flags and Options default to empty, 0 and
        /// 0. Flags and Options are plain ints with no enum here, so any bit pattern is passed
        /// through unchecked and interpreted only by the component.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(50)]
        public virtual extern bool AppendMessage([In, MarshalAs(UnmanagedType.BStr)] string MailboxName, [In, MarshalAs(UnmanagedType.BStr)] string Message, [In, MarshalAs(UnmanagedType.BStr)] string Date = "", [In] int Flags = 0, [In] int Options = 0);
        /// <summary>
        /// Flags and Action are untyped ints as well, and nothing on the managed side restricts
        /// their range.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(52)]
        public virtual extern bool SetFlagsForMessage([In] int Index, [In] bool AsUID, [In] int Flags, [In] int Action);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(54)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Mailboxes RetrieveMailboxesEx([In, MarshalAs(UnmanagedType.BStr)] string RootMailboxName = "", [In] bool SubscribedOnly = false, [In] bool OneLevelOnly = false);
        /// <summary>
        /// Returns the quota as a plain int taken straight from the COM call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(56)]
        public virtual extern int GetMailboxQuota([In, MarshalAs(UnmanagedType.BStr)] string MailboxName);
        /// <summary>
        /// These extern events have no managed add or remove bodies. Because the class names
        /// _IIMAP4Events in ComSourceInterfaces, the runtime services a subscription by attaching a
        /// sink to the component's connection point for that source interface.
        /// </summary>
        public virtual extern event _IIMAP4Events_OnReceiveDataEventHandler OnReceiveData;
        public virtual extern event _IIMAP4Events_OnStatusChangeEventHandler OnStatusChange;
        public virtual extern event _IIMAP4Events_OnAlertEventHandler OnAlert;
    }

    /// <summary>
    /// For a ComImport interface, the order in which members are declared fixes their vtable slots
    /// after IDispatch's. Adding, removing or reordering members breaks early-bound calls even if
    /// names and DispIds stay correct. The DispIds also skip values (3 to 6, 10 to 12, and others),
    /// so they must be kept as written rather than renumbered in sequence.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("47D7E9AA-7185-4585-88EF-E7E5B3EADEB3")]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IIMAP4 {
        /// <summary>
        /// Every member here mirrors the same-named member of IMAP4Class, with the same DispId,
        /// defaults and MarshalAs attributes. A change to one side has to be made to the other.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        bool Connect([In, MarshalAs(UnmanagedType.BStr)] string ServerName = "", [In] int PortNumber = 0, [In, MarshalAs(UnmanagedType.BStr)] string UserName = "", [In, MarshalAs(UnmanagedType.BStr)] string Password = "");
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        bool Disconnect();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(7)]
        bool SelectMailbox([In, MarshalAs(UnmanagedType.BStr)] string MailboxName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(8)]
        bool ExamineMailbox([In, MarshalAs(UnmanagedType.BStr)] string MailboxName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(9)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string SendCommand([In, MarshalAs(UnmanagedType.BStr)] string Command);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(13)]
        bool ClearLog();
        /// <summary>
        /// Slot position comes from declaration order, not from the DispId. That is why this
        /// method, with DispId 17, sits between ClearLog and RetrieveSingleMessageHeaders.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(17)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Envelopes RetrieveEnvelopesEx([In] int First, [In] int Last, [In] bool AsUID, [In] bool AlsoGetBodyStructure = false, [In] bool AlsoGetMessagePreview = false, [In] int BodyPreviewSize = 0);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(18)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Message RetrieveSingleMessageHeaders([In] int Index, [In] bool AsUID, [In] int BodyPreviewSize = 0);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(19)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Message RetrieveSingleMessage([In] int Index, [In] bool AsUID);
        /// <summary>
        /// As on the class, the result is a VARIANT converted to object. The Condition default of
        /// ALL is applied by the C# caller, not by the component.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(20)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Search([In] bool AsUID, [In, MarshalAs(UnmanagedType.BStr)] string Condition = "ALL", [In, MarshalAs(UnmanagedType.BStr)] string Charset = "");
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(23)]
        int RetrieveTotalSize();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(24)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Mailboxes RetrieveMailboxes([In] bool SubscribedOnly = false);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(25)]
        bool DeleteMessages([In] int First, [In] int Last, [In] bool AsUID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(26)]
        bool Expunge();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(27)]
        bool ExpungeAndClose();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(28)]
        bool Subscribe([In, MarshalAs(UnmanagedType.BStr)] string MailboxName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(29)]
        bool Unsubscribe([In, MarshalAs(UnmanagedType.BStr)] string MailboxName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(30)]
        bool Ping();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(31)]
        bool CreateMailbox([In, MarshalAs(UnmanagedType.BStr)] string MailboxName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(32)]
        bool DeleteMailbox([In, MarshalAs(UnmanagedType.BStr)] string MailboxName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(33)]
        bool RenameMailbox([In, MarshalAs(UnmanagedType.BStr)] string OldName, [In, MarshalAs(UnmanagedType.BStr)] string NewName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(34)]
        bool CopyMessages([In, MarshalAs(UnmanagedType.BStr)] string MailboxName, [In] int First, [In] int Last, [In] bool AsUID);
        /// <summary>
        /// The jump from DispId 34 to 44 is not a gap in the vtable. Consecutive declarations still
        /// occupy consecutive slots.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(44)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Envelopes RetrieveEnvelopes([In] int First, [In] int Last, [In] bool AsUID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(46)]
        int RetrieveMessagesSize([In] int First, [In] int Last, [In] bool AsUID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(48)]
        bool Abort();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(50)]
        bool AppendMessage([In, MarshalAs(UnmanagedType.BStr)] string MailboxName, [In, MarshalAs(UnmanagedType.BStr)] string Message, [In, MarshalAs(UnmanagedType.BStr)] string Date = "", [In] int Flags = 0, [In] int Options = 0);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(52)]
        bool SetFlagsForMessage([In] int Index, [In] bool AsUID, [In] int Flags, [In] int Action);
        /// <summary>
        /// All three parameters are optional. RootMailboxName defaults to an empty BSTR, and both
        /// flags default to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(54)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Mailboxes RetrieveMailboxesEx([In, MarshalAs(UnmanagedType.BStr)] string RootMailboxName = "", [In] bool SubscribedOnly = false, [In] bool OneLevelOnly = false);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(56)]
        int GetMailboxQuota([In, MarshalAs(UnmanagedType.BStr)] string MailboxName);
    }

    /// <summary>
    /// Inheriting IEnumerable lets a Mailboxes collection be used with foreach. The new
    /// GetEnumerator hides IEnumerable's version so the COM mapping below applies.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("421726B2-AD73-40BE-8F94-0143F451198E")]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IMailboxes : IEnumerable {
        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM, and FNonBrowsable hides the member from
        /// type-library browsers. The native method returns an IEnumVARIANT, which
        /// EnumeratorToEnumVariantMarshaler wraps as an IEnumerator whose items are the variants
        /// converted to objects. The marshaler is named by an assembly-qualified string, so the
        /// CustomMarshalers assembly at that version must be loadable at run time.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }
}
