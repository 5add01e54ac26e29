/*
 * Forwards POP3, SMTP and IMAP4 event callbacks to .NET delegates. Each sealed class implements
 * its event interface. Each interface method checks the matching public delegate field and, if one
 * is assigned, calls it with the same arguments. The ref bool cancel flag goes to the handler by
 * reference, so a value a handler writes is what the caller of the interface method sees
 * afterward. Handlers are attached by assigning the delegate fields, and each class also carries
 * an int field set to zero at construction.
 */
namespace MailBee
{
  using System.Runtime.InteropServices;

  /// <summary>
  ///The class _IPOP3Events_SinkHelper. 
  ///</summary>
[TypeLibTypeAttribute(TypeLibTypeFlags.FHidden)]
[ClassInterfaceAttribute(ClassInterfaceType.None)]
public sealed class _IPOP3Events_SinkHelper : _IPOP3Events
{
    /// <summary>
    /// Internal, so only code in this assembly can create a sink; the constructor does nothing
    /// besides setting the cookie to 0.
    /// </summary>
    internal _IPOP3Events_SinkHelper()
    {
        m_dwCookie = 0;
    }

    /// <summary>
    /// Each delegate field is null until assigned, and a null field turns its event into a no-op.
    /// Plain assignment replaces an earlier handler, while += chains several. With chained
    /// handlers, each one sees the cancel value left by the one before.
    /// </summary>
    public _IPOP3Events_OnReceiveStartEventHandler m_OnReceiveStartDelegate;
    public _IPOP3Events_OnReceiveProgressEventHandler m_OnReceiveProgressDelegate;
    public _IPOP3Events_OnReceiveCompleteEventHandler m_OnReceiveCompleteDelegate;
    public _IPOP3Events_OnMessageCompleteEventHandler m_OnMessageCompleteDelegate;

    /// <summary>
    /// Public int that starts at 0. No method in this class reads it or changes it, so its meaning
    /// rests on whatever code uses the sink.
    /// </summary>
    public int m_dwCookie;

    public void OnReceiveStart(int a_nTotalSize, ref bool a_bCancel)
    {
        // With no handler the call returns at once and a_bCancel keeps the value the caller passed
        // in. With a handler, setting it to true reaches the caller directly.
        if (m_OnReceiveStartDelegate != null)
            m_OnReceiveStartDelegate(a_nTotalSize, ref a_bCancel);
    }
    public void OnReceiveProgress(int a_nPercentageComplete, int a_nBytesReceived, ref bool a_bCancel)
    {
        if (m_OnReceiveProgressDelegate != null)
            m_OnReceiveProgressDelegate(a_nPercentageComplete, a_nBytesReceived, ref a_bCancel);
    }
    public void OnReceiveComplete(int a_nSumTotalBytesReceived, ref bool a_bCancel)
    {
        if (m_OnReceiveCompleteDelegate != null)
            m_OnReceiveCompleteDelegate(a_nSumTotalBytesReceived, ref a_bCancel);
    }
    public void OnMessageComplete(int a_nMessageNumber, ref bool a_bCancel)
    {
        if (m_OnMessageCompleteDelegate != null)
            m_OnMessageCompleteDelegate(a_nMessageNumber, ref a_bCancel);
    }
}


  /// <summary>
  ///The class _ISMTPEvents_SinkHelper. 
  ///</summary>
[TypeLibTypeAttribute(TypeLibTypeFlags.FHidden)]
[ClassInterfaceAttribute(ClassInterfaceType.None)]
public sealed class _ISMTPEvents_SinkHelper : _ISMTPEvents
{
    internal _ISMTPEvents_SinkHelper()
    {
        m_dwCookie = 0;
    }

    /// <summary>
    /// Six independent SMTP handler slots; any subset may be assigned and the rest stay silent.
    /// </summary>
    public _ISMTPEvents_OnMessageReadyEventHandler m_OnMessageReadyDelegate;
    public _ISMTPEvents_OnSendStartEventHandler m_OnSendStartDelegate;
    public _ISMTPEvents_OnSendProgressEventHandler m_OnSendProgressDelegate;
    public _ISMTPEvents_OnSendCompleteEventHandler m_OnSendCompleteDelegate;
    public _ISMTPEvents_OnSendDataEventHandler m_OnSendDataDelegate;
    public _ISMTPEvents_OnReceiveDataEventHandler m_OnReceiveDataDelegate;

    public int m_dwCookie;

    public void OnMessageReady(ref bool a_bCancel)
    {
        if (m_OnMessageReadyDelegate != null)
            m_OnMessageReadyDelegate(ref a_bCancel);
    }
    public void OnSendStart(ref bool a_bCancel)
    {
        if (m_OnSendStartDelegate != null)
            m_OnSendStartDelegate(ref a_bCancel);
    }
    public void OnSendProgress(int a_nPercentageComplete, ref bool a_bCancel)
    {
        if (m_OnSendProgressDelegate != null)
            m_OnSendProgressDelegate(a_nPercentageComplete, ref a_bCancel);
    }
    /// <summary>
    /// The only event in this class without a cancel flag: the handler learns whether the send
    /// failed but cannot write anything back.
    /// </summary>
    public void OnSendComplete(bool a_bFailed)
    {
        if (m_OnSendCompleteDelegate != null)
            m_OnSendCompleteDelegate(a_bFailed);
    }
    public void OnSendData(int a_nBytesSent, int a_nSumTotalBytesSent, ref bool a_bCancel)
    {
        if (m_OnSendDataDelegate != null)
            m_OnSendDataDelegate(a_nBytesSent, a_nSumTotalBytesSent, ref a_bCancel);
    }
    public void OnReceiveData(int a_nBytesReceived, int a_nSumTotalBytesReceived, ref bool a_bCancel)
    {
        if (m_OnReceiveDataDelegate != null)
            m_OnReceiveDataDelegate(a_nBytesReceived, a_nSumTotalBytesReceived, ref a_bCancel);
    }
}


  /// <summary>
  ///The class _IIMAP4Events_SinkHelper. 
  ///</summary>
[TypeLibTypeAttribute(TypeLibTypeFlags.FHidden)]
[ClassInterfaceAttribute(ClassInterfaceType.None)]
public sealed class _IIMAP4Events_SinkHelper : _IIMAP4Events
{
    internal _IIMAP4Events_SinkHelper()
    {
        m_dwCookie = 0;
    }

    public _IIMAP4Events_OnReceiveDataEventHandler m_OnReceiveDataDelegate;
    public _IIMAP4Events_OnStatusChangeEventHandler m_OnStatusChangeDelegate;
    public _IIMAP4Events_OnAlertEventHandler m_OnAlertDelegate;

    public int m_dwCookie;

    public void OnReceiveData(int a_nSizeInBytes, ref bool a_bCancel)
    {
        if (m_OnReceiveDataDelegate != null)
            m_OnReceiveDataDelegate(a_nSizeInBytes, ref a_bCancel);
    }
    /// <summary>
    /// The three status integers are passed through untouched; this class gives no meaning to their
    /// values.
    /// </summary>
    public void OnStatusChange(int a_nStatus, int a_nTransactionCode, int a_nError, ref bool a_bCancel)
    {
        if (m_OnStatusChangeDelegate != null)
            m_OnStatusChangeDelegate(a_nStatus, a_nTransactionCode, a_nError, ref a_bCancel);
    }
    public void OnAlert(string a_sAlertText, ref bool a_bCancel)
    {
        // The alert text goes to the handler exactly as received, null included, with no check or
        // copy made here.
        if (m_OnAlertDelegate != null)
            m_OnAlertDelegate(a_sAlertText, ref a_bCancel);
    }
}
}
