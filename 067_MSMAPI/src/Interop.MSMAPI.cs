/*
 * Declares the managed contracts for two COM messaging objects, a session object and a messages
 * object, so .NET code can create them and call their methods through COM dispatch.
 * MAPISessionClass and MAPIMessagesClass are COM-imported classes whose extern methods the runtime
 * forwards to the COM object, each bound by the dispatch ID on its attribute. Each event interface
 * gets a sink helper and an event provider. The provider holds the object's connection point
 * container, looks up one connection point by interface ID in Init, and keeps a list for sink
 * helpers. The enums give named numeric codes for actions, recipient and attachment kinds, delete
 * targets and errors.
 */
namespace MSMAPI
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ClassInterfaceType.None means COM sees no class interface for this sink, only the event
    /// interface it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class MAPISessionEvents_SinkHelper : MAPISessionEvents
    {
        /// <summary>
        /// Starts at 0; a connection point hands back a cookie from Advise, and this field is where
        /// a sink keeps it.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Internal, so only code in this assembly can create sink helpers.
        /// </summary>
        internal MAPISessionEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }

    /// <summary>
    /// Wraps one COM object's connection point container for the session events. Init must run
    /// before m_ConnectionPoint or m_aEventSinkHelpers is read, because the constructor sets
    /// neither and both stay null until then.
    /// </summary>
    internal sealed class MAPISessionEvents_EventProvider : MAPISessionEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor; every later lookup goes through it.
        /// </summary>
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Created empty by Init; holds sink helpers for this provider.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Filled by Init from FindConnectionPoint.
        /// </summary>
        private UCOMIConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            UCOMIConnectionPoint ppCP = null;
            // Guid(byte[]) needs exactly 16 bytes, and they must match the event interface's ID
            // for the lookup to succeed; the messages provider uses a different array.
            Guid g = new Guid(new byte[] { 0xa2, 0x2c, 0xc6, 0x20, 0xda, 0x15, 0x1b, 0x10, 0xb9, 0xa8, 0x44, 0x45, 0x53, 0x54, 0, 0 });
            // UCOMIConnectionPointContainer turns a failing HRESULT into an exception, so a
            // missing connection point throws here before either field is assigned.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out ppCP);
            this.m_ConnectionPoint = ppCP;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// The cast throws InvalidCastException if pContainer does not implement the connection
        /// point container interface; nothing else is checked here.
        /// </summary>
        public MAPISessionEvents_EventProvider(object pContainer)
        {
            this.m_ConnectionPointContainer = (UCOMIConnectionPointContainer) pContainer;
        }

        public void Dispose()
        {
            // C# forbids calling Finalize directly, so it is fetched as a non-public instance
            // method of object and invoked on this by reflection.
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            // Having already run the finalization step by hand, this stops the garbage collector
            // from running it again.
            GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Sink for the messages events; same shape as the session sink helper.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class MAPIMessagesEvents_SinkHelper : MAPIMessagesEvents
    {
        public int m_dwCookie;

        internal MAPIMessagesEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }

    /// <summary>
    /// Same pattern as the session provider, bound to the messages event interface.
    /// </summary>
    internal sealed class MAPIMessagesEvents_EventProvider : MAPIMessagesEvents_Event, IDisposable
    {
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;
        private UCOMIConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            UCOMIConnectionPoint ppCP = null;
            // Differs from the session provider's array, so this provider finds the messages
            // connection point instead.
            Guid g = new Guid(new byte[] { 0xad, 0x2c, 0xc6, 0x20, 0xda, 0x15, 0x1b, 0x10, 0xb9, 0xa8, 0x44, 0x45, 0x53, 0x54, 0, 0 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out ppCP);
            this.m_ConnectionPoint = ppCP;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        public MAPIMessagesEvents_EventProvider(object pContainer)
        {
            this.m_ConnectionPointContainer = (UCOMIConnectionPointContainer) pContainer;
        }

        public void Dispose()
        {
            // Same reflective Finalize call and suppression as the session provider's Dispose.
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
    }

    [Guid("20C62CB4-15DA-101B-B9A8-444553540000")]
    public enum AttachTypeConstants
    {
        mapData = 0,
        mapEOLE = 1,
        mapSOLE = 2
    }

    /// <summary>
    /// Values are not in declaration order, so callers must rely on the numbers: 0 targets a
    /// message, 1 a recipient, 2 an attachment.
    /// </summary>
    [Guid("20C62CB1-15DA-101B-B9A8-444553540000")]
    public enum DeleteConstants
    {
        mapAttachmentDelete = 2,
        mapMessageDelete = 0,
        mapRecipientDelete = 1
    }

    /// <summary>
    /// Most codes sit in the 0x7d01 to 0x7d3a block (32001 to 32058). Many match MAPIErrors by
    /// value, such as 0x7d06 for access denied in both, but not always by meaning: 0x7d38 is
    /// mpeNoMessageList here and mapControlFailure there, so convert by number.
    /// </summary>
    [Guid("3438EDD0-D90A-11CF-89B4-00AA00688B10")]
    public enum ErrorConstants
    {
        mpeAccessDenied = 0x7d06,
        mpeActionNotValid = 0x7d37,
        mpeAmbiguousRecipient = 0x7d15,
        mpeAttachmentNotFound = 0x7d0b,
        mpeDiskFull = 0x7d04,
        /// <summary>
        /// This one and mpeOutOfMemory (7), mpeInvalidPropertyValue (380),
        /// mpeInvalidPropertyArrayIndex (381), mpeSetNotSupported (383) and mpeGetNotSupported
        /// (394) lie outside the 0x7d00 block.
        /// </summary>
        mpeErrorLoadingMAPI = 0x30,
        mpeFailedOpeningAttachment = 0x7d0c,
        mpeFailedWritingAttachment = 0x7d0d,
        mpeGetNotSupported = 0x18a,
        mpeInsufficientMemory = 0x7d05,
        mpeInvalidAction = 0x7d34,
        mpeInvalidEditFields = 0x7d18,
        mpeInvalidMessage = 0x7d11,
        mpeInvalidPropertyArrayIndex = 0x17d,
        mpeInvalidPropertyValue = 380,
        mpeInvalidRecipients = 0x7d19,
        mpeInvalidRecipientType = 0x7d0f,
        mpeInvalidSession = 0x7d13,
        mpeLoginFailed = 0x7d03,
        mpeLogonFailure = 0x7d32,
        mpeMAPIFailure = 0x7d07,
        mpeMAPIMissing = 0x7d30,
        mpeMessageInUse = 0x7d16,
        mpeNetworkFailure = 0x7d17,
        mpeNoAttachments = 0x7d3a,
        mpeNoMessageList = 0x7d38,
        mpeNoMessages = 0x7d10,
        mpeNoOriginator = 0x7d36,
        mpeNoRecipients = 0x7d39,
        mpeNoValidSessionID = 0x7d35,
        mpeNotSupported = 0x7d1a,
        mpeOutOfMemory = 7,
        mpePropertyIsReadOnly = 0x7d33,
        mpeSetNotSupported = 0x17f,
        mpeTextTooLarge = 0x7d12,
        mpeTooManyFiles = 0x7d09,
        mpeTooManyRecipients = 0x7d0a,
        mpeTooManySessions = 0x7d08,
        mpeTypeNotSupported = 0x7d14,
        mpeUnknownRecipient = 0x7d0e,
        mpeUnspecifiedFailure = 0x7d02,
        mpeUserAbortedAction = 0x7d1b,
        mpeUserCancelled = 0x7d01
    }

    /// <summary>
    /// TypeLibType 0x10d0 is 0x1000 + 0x80 + 0x40 + 0x10 in TypeLibTypeFlags: dispatchable,
    /// non-extensible, dual and hidden.
    /// </summary>
    [Guid("F49AC0B2-DF74-11CF-8E74-00A0C90F26F8"), TypeLibType((short) 0x10d0), ComImport]
    public interface IMapiMessages
    {
        /// <summary>
        /// Calls are dispatched by these IDs, not by name, so each DispId must match the COM
        /// object's ID for that method: 35 through 45 here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(35)]
        void Compose();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(36)]
        void Copy();
        /// <summary>
        /// MarshalAs Struct sends the argument as a VARIANT; with Optional, C# callers may leave it
        /// out, and the runtime then passes a missing-argument value.
        /// </summary>
        [DispId(0x2d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Delete([In, MarshalAs(UnmanagedType.Struct), Optional] object vObj);
        [DispId(0x25), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Fetch();
        [DispId(0x26), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Forward();
        [DispId(0x27), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Reply();
        [DispId(40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ReplyAll();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x29)]
        void ResolveName();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x2a)]
        void Save();
        [DispId(0x2c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Show([In, MarshalAs(UnmanagedType.Struct), Optional] object vDetails);
        /// <summary>
        /// -552 is the standard about-box dispatch ID, and TypeLibFunc 0x40 marks the method
        /// hidden.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 0x40)]
        void AboutBox();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x2b)]
        void Send([In, MarshalAs(UnmanagedType.Struct), Optional] object vDialog);
    }

    /// <summary>
    /// Session contract with three dispatch methods; the flags match IMapiMessages.
    /// </summary>
    [Guid("F49AC0B0-DF74-11CF-8E74-00A0C90F26F8"), TypeLibType((short) 0x10d0), ComImport]
    public interface IMapiSession
    {
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SignOn();
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SignOff();
        [TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-552)]
        void AboutBox();
    }

    /// <summary>
    /// 0x7d00 (32000) is the success value, and each failure is a small offset above it, for
    /// example mapUserAbort is 0x7d01.
    /// </summary>
    [Guid("20C62CB2-15DA-101B-B9A8-444553540000")]
    public enum MAPIErrors
    {
        mapAccessDenied = 0x7d06,
        mapAmbiguousRecipient = 0x7d15,
        mapAttachmentNotFound = 0x7d0b,
        mapAttachmentOpenFailure = 0x7d0c,
        mapAttachmentWriteFailure = 0x7d0d,
        mapBadRecipType = 0x7d0f,
        mapControlFailure = 0x7d38,
        mapDiskFull = 0x7d04,
        mapFailure = 0x7d02,
        mapGeneralFailure = 0x7d07,
        mapInsufficientMem = 0x7d05,
        mapInvalidBuffer = 0x7d33,
        mapInvalidComposeBufferAction = 0x7d37,
        mapInvalidEditFields = 0x7d18,
        mapInvalidMessage = 0x7d11,
        mapInvalidReadBufferAction = 0x7d34,
        mapInvalidRecipient = 0x7d36,
        mapInvalidRecips = 0x7d19,
        mapInvalidSession = 0x7d13,
        mapLoginFail = 0x7d03,
        mapMessageInUse = 0x7d16,
        mapNetworkFailure = 0x7d17,
        mapNoAttachment = 0x7d3a,
        mapNoMessages = 0x7d10,
        mapNoRecipients = 0x7d39,
        mapNoSession = 0x7d35,
        mapNotSupported = 0x7d1a,
        mapSessionExist = 0x7d32,
        mapSuccessSuccess = 0x7d00,
        mapTextTooLarge = 0x7d12,
        mapTooManyFiles = 0x7d09,
        mapTooManyRecipients = 0x7d0a,
        mapTooManySessions = 0x7d08,
        mapTypeNotSupported = 0x7d14,
        mapUnknownRecipient = 0x7d0e,
        mapUserAbort = 0x7d01
    }

    /// <summary>
    /// Codes 1 to 15 are each used once.
    /// </summary>
    [Guid("B54A7431-FC5B-11CF-89BF-00AA00688B10")]
    public enum MessagesActionConstants
    {
        mapCompose = 6,
        mapCopy = 5,
        mapDelete = 10,
        mapDeleteAttachment = 15,
        mapDeleteRecip = 14,
        mapFetch = 1,
        mapForward = 9,
        mapReply = 7,
        mapReplyAll = 8,
        mapResolveName = 13,
        mapSave = 4,
        mapSend = 3,
        mapSendDialog = 2,
        mapShowAddressBook = 11,
        mapShowRecipDetails = 12
    }

    /// <summary>
    /// ComImport with this Guid makes new MAPIMessagesClass() create the COM object with that class
    /// ID. ComSourceInterfaces takes event interface names ended by null characters. TypeLibType
    /// 0x26 is FControl, FLicensed and FCanCreate.
    /// </summary>
    [ComSourceInterfaces("MSMAPI.MAPIMessagesEvents\0\0"), TypeLibType((short) 0x26), ClassInterface(ClassInterfaceType.None), Guid("20C62CAB-15DA-101B-B9A8-444553540000"), ComImport]
    public class MAPIMessagesClass : IMapiMessages, MAPIMessages, MAPIMessagesEvents_Event
    {
        /// <summary>
        /// extern with InternalCall and Runtime gives no managed body; the runtime forwards each
        /// call to the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(35)]
        public virtual extern void Compose();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(36)]
        public virtual extern void Copy();
        [DispId(0x2d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Delete([In, Optional, MarshalAs(UnmanagedType.Struct)] object vObj);
        [DispId(0x25), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Fetch();
        [DispId(0x26), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Forward();
        [DispId(0x27), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Reply();
        [DispId(40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ReplyAll();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x29)]
        public virtual extern void ResolveName();
        [DispId(0x2a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Save();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x2c)]
        public virtual extern void Show([In, Optional, MarshalAs(UnmanagedType.Struct)] object vDetails);
        [TypeLibFunc((short) 0x40), DispId(-552), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AboutBox();
        [DispId(0x2b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Send([In, MarshalAs(UnmanagedType.Struct), Optional] object vDialog);
    }

    /// <summary>
    /// Session counterpart of MAPIMessagesClass, with the same creation and event-source rules
    /// under its own class ID.
    /// </summary>
    [ComSourceInterfaces("MSMAPI.MAPISessionEvents\0\0"), TypeLibType((short) 0x26), ClassInterface(ClassInterfaceType.None), ComImport, Guid("20C62CA0-15DA-101B-B9A8-444553540000")]
    public class MAPISessionClass : IMapiSession, MAPISession, MAPISessionEvents_Event
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        public virtual extern void SignOn();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)]
        public virtual extern void SignOff();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-552), TypeLibFunc((short) 0x40)]
        public virtual extern void AboutBox();
    }

    [Guid("20C62CB3-15DA-101B-B9A8-444553540000")]
    public enum RecipTypeConstants
    {
        /// <summary>
        /// 0 is the originator; 1, 2 and 3 are the to, copy and blind copy lists.
        /// </summary>
        mapBccList = 3,
        mapCcList = 2,
        mapOrigList = 0,
        mapToList = 1
    }

    [Guid("20C62CB5-15DA-101B-B9A8-444553540000")]
    public enum SessionActionConstants
    {
        /// <summary>
        /// Only two actions: 1 signs on and 2 signs off.
        /// </summary>
        mapSignOff = 2,
        mapSignOn = 1
    }
}
