namespace Interop.WEBSvr2 {
    using System.Reflection;
    using System.Runtime.InteropServices;

    /// <summary>
    /// DispInterface IServer
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("E185D654-B192-11D4-99AE-0008C724300C")]
    [ComImport()]
    public interface IServer {

        /// <summary>
        /// DISPID: 0x6002000a
        /// </summary>
        [DispId(1610743818)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string URLEncode([In()] [MarshalAs(UnmanagedType.BStr)] string EncodeString);

        /// <summary>
        /// DISPID: 0x6002000d
        /// </summary>
        [DispId(1610743821)]
        void SetCallback(
            [In()] int CallbackFn, 
            [In()] int CallbackParam);

        /// <summary>
        /// DISPID: 0x60020006
        /// </summary>
        [DispId(1610743814)]
        bool StartServer();

        /// <summary>
        /// DISPID: 0x60020007
        /// </summary>
        [DispId(1610743815)]
        bool StopServer();

        /// <summary>
        /// DISPID: 0x60020017
        /// </summary>
        [DispId(1610743831)]
        bool InitComponent([In()] [MarshalAs(UnmanagedType.BStr)] string LicenseKey);

        /// <summary>
        /// DISPID: 0x60020016
        /// </summary>
        [DispId(1610743830)]
        bool AddASPObject(
            [In()] [MarshalAs(UnmanagedType.BStr)] string ScriptingName, 
            [In()] [MarshalAs(UnmanagedType.IDispatch)] object ObjectInstance);

        /// <summary>
        /// DISPID: 0x6002001a
        /// </summary>
        [DispId(1610743834)]
        void ExecuteASPPage_FromFile(
            [In()] [MarshalAs(UnmanagedType.BStr)] string FileName, 
            [In()] [MarshalAs(UnmanagedType.IDispatch)] object RequestObject, 
            [In()] [MarshalAs(UnmanagedType.IDispatch)] object ResponseObject);

        /// <summary>
        /// DISPID: 0x6002001c
        /// </summary>
        [DispId(1610743836)]
        void SetIncludeCallback(
            [In()] int CallbackFn, 
            [In()] int CallbackParam);

        /// <summary>
        /// DISPID: 0x60020020
        /// </summary>
        [DispId(1610743840)]
        bool InitSSL(
            [In()] [MarshalAs(UnmanagedType.BStr)] string PrivateKeyFile, 
            [In()] [MarshalAs(UnmanagedType.BStr)] string CertificateFile, 
            [In()] [MarshalAs(UnmanagedType.BStr)] string PrivatePassword);

        /// <summary>
        /// DISPID: 0x60020025
        /// </summary>
        [DispId(1610743845)]
        void SetEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object EventHandler);

        /// <summary>
        /// DISPID: 0x60020000
        /// </summary>
        [DispId(1610743808)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string MapVirtualPath([In()] [MarshalAs(UnmanagedType.BStr)] string InPath);

        /// <summary>
        /// DISPID: 0x6002002b
        /// </summary>
        [DispId(1610743851)]
        void AddVirtualDir(
            [In()] [MarshalAs(UnmanagedType.BStr)] string VirtualDir, 
            [In()] [MarshalAs(UnmanagedType.BStr)] string RealDir);

        /// <summary>
        /// DISPID: 0x6002002e
        /// </summary>
        [DispId(1610743854)]
        void SetThreadCallback(
            [In()] int CallbackAddress, 
            [In()] int CallbackParam);

        /// <summary>
        /// DISPID: 0x60020030
        /// </summary>
        [DispId(1610743856)]
        bool SaveConfig([In()] [MarshalAs(UnmanagedType.BStr)] string Location);

        /// <summary>
        /// DISPID: 0x60020031
        /// </summary>
        [DispId(1610743857)]
        bool LoadConfig([In()] [MarshalAs(UnmanagedType.BStr)] string Location);

        /// <summary>
        /// DISPID: 0x60020032
        /// </summary>
        [DispId(1610743858)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Collection MIMETypes();

        /// <summary>
        /// DISPID: 0x60020033
        /// </summary>
        [DispId(1610743859)]
        int Port { get; }

        /// <summary>
        /// DISPID: 0x60020034
        /// </summary>
        [DispId(1610743860)]
        string DefaultDirectory { get; }
    }

    /// <summary>
    /// DispInterface ITextParser
    /// </summary>
    [Guid("E185D663-B192-11D4-99AE-0008C724300C")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [DefaultMember("SetParseCallback")]
    [ComImport()]
    public interface ITextParser {

        /// <summary>
        /// DISPID: 0x60020004
        /// </summary>
        [DispId(1610743812)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ParseFile([In()] [MarshalAs(UnmanagedType.BStr)] string FileName);

        /// <summary>
        /// DISPID: 0x60020005
        /// </summary>
        [DispId(1610743813)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ParseString([In()] [MarshalAs(UnmanagedType.BStr)] string InputString);

        /// <summary>
        /// DISPID: 0x00000000
        /// </summary>
        [DispId(0)]
        void SetParseCallback(
            [In()] int CallbackFn, 
            [In()] int CallbackParam);
    }

    /// <summary>
    /// CoClass interface Item
    /// </summary>
    [Guid("E185D660-B192-11D4-99AE-0008C724300C")]
    [CoClass(typeof(ItemClass))]
    [ComImport()]
    public interface Item : IItem {
    }

    /// <summary>
    /// Class Item
    /// </summary>
    [Guid("E185D65F-B192-11D4-99AE-0008C724300C")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class ItemClass : IItem, Item, System.Collections.IEnumerable {

        /// <summary>
        /// DISPID: 0xfffffffc
        /// </summary>
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// DISPID: 0x60020007
        /// </summary>
        [DispId(1610743815)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_Key(
            [In(), Optional()] [MarshalAs(UnmanagedType.Struct)] object Index);

        /// <summary>
        /// DISPID: 0x60020007
        /// </summary>
        [DispId(1610743815)]
        public virtual extern void set_Key(
            [In(), Optional()] [MarshalAs(UnmanagedType.Struct)] object Index, 
            [In()] [MarshalAs(UnmanagedType.BStr)] string outValue);

        /// <summary>
        /// DISPID: 0x60020006
        /// </summary>
        [DispId(1610743814)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get_Item(
            [In(), Optional()] [MarshalAs(UnmanagedType.Struct)] object Index);

        /// <summary>
        /// DISPID: 0x60020006
        /// </summary>
        [DispId(1610743814)]
        public virtual extern void set_Item(
            [In(), Optional()] [MarshalAs(UnmanagedType.Struct)] object Index, 
            [In()] [MarshalAs(UnmanagedType.Struct)] object outValue);
    }

    /// <summary>
    /// CoClass interface PNGCapturer
    /// </summary>
    [Guid("A0A563DF-30A7-472A-A9C1-282FE4E24524")]
    [CoClass(typeof(PNGCapturerClass))]
    [ComImport()]
    public interface PNGCapturer : IPNGCapturer {
    }

    /// <summary>
    /// Class PNGCapturer
    /// </summary>
    [DefaultMember("Value")]
    [Guid("76000297-9925-4CBB-A36B-ABC3235004C3")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class PNGCapturerClass : IPNGCapturer, PNGCapturer {

        /// <summary>
        /// DISPID: 0x60020003
        /// </summary>
        [DispId(1610743811)]
        public virtual extern bool Init(
            [In()] int WindowHandle, 
            [In()] int PictWidth, 
            [In()] int PictHeight);

        /// <summary>
        /// DISPID: 0x60020008
        /// </summary>
        [DispId(1610743816)]
        public virtual extern void ReleaseMemory();

        /// <summary>
        /// DISPID: 0x60020009
        /// </summary>
        [DispId(1610743817)]
        public virtual extern bool Form2PNG([In()] int WindowHandle);

        /// <summary>
        /// DISPID: 0x6002000a
        /// </summary>
        [DispId(1610743818)]
        public virtual extern void RefreshInvisibleControl(
            [In()] [MarshalAs(UnmanagedType.IDispatch)] object ControlObject, 
            [In()] int ParentLeft, 
            [In()] int ParentTop, 
            [In()] int ParentWidth, 
            [In()] int ParentHeight);

        /// <summary>
        /// DISPID: 0x6002000c
        /// </summary>
        [DispId(1610743820)]
        public virtual extern bool MemDC2PNG();

        /// <summary>
        /// DISPID: 0x6002000f
        /// </summary>
        [DispId(1610743823)]
        public virtual extern bool Pct2Png([In()] [MarshalAs(UnmanagedType.IDispatch)] object Pict);
    }

    /// <summary>
    /// CoClass interface Request
    /// </summary>
    [Guid("E185D65A-B192-11D4-99AE-0008C724300C")]
    [CoClass(typeof(RequestClass))]
    [ComImport()]
    public interface Request : IRequest {
    }

    /// <summary>
    /// Class Request
    /// </summary>
    [Guid("E185D659-B192-11D4-99AE-0008C724300C")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class RequestClass : IRequest, Request {

        /// <summary>
        /// DISPID: 0x60020016
        /// </summary>
        [DispId(1610743830)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object BinaryRead([In()] int Count);

        /// <summary>
        /// DISPID: 0x6002001b
        /// </summary>
        [DispId(1610743835)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string MapPath([In()] [MarshalAs(UnmanagedType.BStr)] string InPath);

        /// <summary>
        /// DISPID: 0x6002001c
        /// </summary>
        [DispId(1610743836)]
        public virtual extern string RequestType { get; }

        /// <summary>
        /// DISPID: 0x6002001d
        /// </summary>
        [DispId(1610743837)]
        public virtual extern string RequestPage { get; }

        /// <summary>
        /// DISPID: 0x6002001e
        /// </summary>
        [DispId(1610743838)]
        public virtual extern string Body { get; }

        /// <summary>
        /// DISPID: 0x6002001f
        /// </summary>
        [DispId(1610743839)]
        public virtual extern string DefaultResponseFile { get; }

        /// <summary>
        /// DISPID: 0x60020020
        /// </summary>
        [DispId(1610743840)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object ServerVariables([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
    }

    /// <summary>
    /// CoClass interface Response
    /// </summary>
    [Guid("E185D657-B192-11D4-99AE-0008C724300C")]
    [CoClass(typeof(ResponseClass))]
    [ComImport()]
    public interface Response : IResponse {
    }

    /// <summary>
    /// Class Response
    /// </summary>
    [DefaultMember("Write")]
    [Guid("E185D656-B192-11D4-99AE-0008C724300C")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class ResponseClass : IResponse, Response {

        /// <summary>
        /// DISPID: 0x00000000
        /// </summary>
        [DispId(0)]
        public virtual extern void Write([In()] [MarshalAs(UnmanagedType.Struct)] object Content);

        /// <summary>
        /// DISPID: 0x60020001
        /// </summary>
        [DispId(1610743809)]
        public virtual extern void WriteFile([In()] [MarshalAs(UnmanagedType.BStr)] string FileName);

        /// <summary>
        /// DISPID: 0x60020002
        /// </summary>
        [DispId(1610743810)]
        public virtual extern void Flush();

        /// <summary>
        /// DISPID: 0x60020003
        /// </summary>
        [DispId(1610743811)]
        public virtual extern void WriteImageFile([In()] [MarshalAs(UnmanagedType.BStr)] string ImageFileName);

        /// <summary>
        /// DISPID: 0x6002000e
        /// </summary>
        [DispId(1610743822)]
        public virtual extern void Redirect([In()] [MarshalAs(UnmanagedType.BStr)] string NewPage);

        /// <summary>
        /// DISPID: 0x6002000f
        /// </summary>
        [DispId(1610743823)]
        public virtual extern void WriteMemBytes(
            [In()] int MemoryPtr, 
            [In()] int MemorySize);

        /// <summary>
        /// DISPID: 0x60020011
        /// </summary>
        [DispId(1610743825)]
        public virtual extern void AddCookie(
            [In()] [MarshalAs(UnmanagedType.BStr)] string Name, 
            [In()] [MarshalAs(UnmanagedType.BStr)] string Value, 
            [In()] int Expires, 
            [In()] [MarshalAs(UnmanagedType.BStr)] string Path, 
            [In()] [MarshalAs(UnmanagedType.BStr)] string Domain);

        /// <summary>
        /// DISPID: 0x60020020
        /// </summary>
        [DispId(1610743840)]
        public virtual extern void AddHeader(
            [In()] [MarshalAs(UnmanagedType.BStr)] string Name, 
            [In()] [MarshalAs(UnmanagedType.BStr)] string Value);

        /// <summary>
        /// DISPID: 0x60020014
        /// </summary>
        [DispId(1610743828)]
        public virtual extern void AppendToLog([In()] [MarshalAs(UnmanagedType.BStr)] string Data);

        /// <summary>
        /// DISPID: 0x60020021
        /// </summary>
        [DispId(1610743841)]
        public virtual extern void BinaryWrite([In()] [MarshalAs(UnmanagedType.Struct)] object Data);

        /// <summary>
        /// DISPID: 0x60020016
        /// </summary>
        [DispId(1610743830)]
        public virtual extern void Clear();

        /// <summary>
        /// DISPID: 0x60020017
        /// </summary>
        [DispId(1610743831)]
        public virtual extern void End();

        /// <summary>
        /// DISPID: 0x60020026
        /// </summary>
        [DispId(1610743846)]
        public virtual extern void WritePart(
            [In()] int StartIndex, 
            [In()] int EndIndex);

        /// <summary>
        /// DISPID: 0x60020028
        /// </summary>
        [DispId(1610743848)]
        public virtual extern void WriteFileEx(
            [In()] [MarshalAs(UnmanagedType.BStr)] string FileName, 
            [In()] int Offset, 
            [In()] int Length);

        /// <summary>
        /// DISPID: 0x60020029
        /// </summary>
        [DispId(1610743849)]
        public virtual extern void WriteEx(
            [In()] [MarshalAs(UnmanagedType.Struct)] object Content, 
            [In()] int MaxLen);

        /// <summary>
        /// DISPID: 0x6002002a
        /// </summary>
        [DispId(1610743850)]
        public virtual extern void ReserveSpace([In()] int ResponseSpace);

        /// <summary>
        /// DISPID: 0x6002002b
        /// </summary>
        [DispId(1610743851)]
        public virtual extern short Code { get; set; }

        /// <summary>
        /// DISPID: 0x6002002c
        /// </summary>
        [DispId(1610743852)]
        public virtual extern string ContentType { get; set; }

        /// <summary>
        /// DISPID: 0x6002002d
        /// </summary>
        [DispId(1610743853)]
        public virtual extern string CacheControl { get; set; }

        /// <summary>
        /// DISPID: 0x6002002e
        /// </summary>
        [DispId(1610743854)]
        public virtual extern bool KeepConnection { get; set; }

        /// <summary>
        /// DISPID: 0x6002002f
        /// </summary>
        [DispId(1610743855)]
        public virtual extern bool CancelDefaultProcessing { get; set; }
    }

    /// <summary>
    /// CoClass interface Server
    /// </summary>
    [Guid("E185D654-B192-11D4-99AE-0008C724300C")]
    [CoClass(typeof(ServerClass))]
    [ComImport()]
    public interface Server : IServer, DServer_events_Event {
    }

    /// <summary>
    /// Class Server
    /// </summary>
    [Guid("E185D653-B192-11D4-99AE-0008C724300C")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("Interop.WEBSvr2.DServer_events\0\0")]
    [ComImport()]
    public class ServerClass : IServer, Server, DServer_events_Event {

        /// <summary>
        /// DISPID: 0x6002000a
        /// </summary>
        [DispId(1610743818)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string URLEncode([In()] [MarshalAs(UnmanagedType.BStr)] string EncodeString);

        /// <summary>
        /// DISPID: 0x6002000d
        /// </summary>
        [DispId(1610743821)]
        public virtual extern void SetCallback(
            [In()] int CallbackFn, 
            [In()] int CallbackParam);

        /// <summary>
        /// DISPID: 0x60020006
        /// </summary>
        [DispId(1610743814)]
        public virtual extern bool StartServer();

        /// <summary>
        /// DISPID: 0x60020007
        /// </summary>
        [DispId(1610743815)]
        public virtual extern bool StopServer();

        /// <summary>
        /// DISPID: 0x60020017
        /// </summary>
        [DispId(1610743831)]
        public virtual extern bool InitComponent([In()] [MarshalAs(UnmanagedType.BStr)] string LicenseKey);

        /// <summary>
        /// DISPID: 0x60020016
        /// </summary>
        [DispId(1610743830)]
        public virtual extern bool AddASPObject(
            [In()] [MarshalAs(UnmanagedType.BStr)] string ScriptingName, 
            [In()] [MarshalAs(UnmanagedType.IDispatch)] object ObjectInstance);

        /// <summary>
        /// DISPID: 0x6002001a
        /// </summary>
        [DispId(1610743834)]
        public virtual extern void ExecuteASPPage_FromFile(
            [In()] [MarshalAs(UnmanagedType.BStr)] string FileName, 
            [In()] [MarshalAs(UnmanagedType.IDispatch)] object RequestObject, 
            [In()] [MarshalAs(UnmanagedType.IDispatch)] object ResponseObject);

        /// <summary>
        /// DISPID: 0x6002001c
        /// </summary>
        [DispId(1610743836)]
        public virtual extern void SetIncludeCallback(
            [In()] int CallbackFn, 
            [In()] int CallbackParam);

        /// <summary>
        /// DISPID: 0x60020020
        /// </summary>
        [DispId(1610743840)]
        public virtual extern bool InitSSL(
            [In()] [MarshalAs(UnmanagedType.BStr)] string PrivateKeyFile, 
            [In()] [MarshalAs(UnmanagedType.BStr)] string CertificateFile, 
            [In()] [MarshalAs(UnmanagedType.BStr)] string PrivatePassword);

        /// <summary>
        /// DISPID: 0x60020025
        /// </summary>
        [DispId(1610743845)]
        public virtual extern void SetEventHandler([In()] [MarshalAs(UnmanagedType.IDispatch)] object EventHandler);

        /// <summary>
        /// DISPID: 0x60020000
        /// </summary>
        [DispId(1610743808)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string MapVirtualPath([In()] [MarshalAs(UnmanagedType.BStr)] string InPath);

        /// <summary>
        /// DISPID: 0x6002002b
        /// </summary>
        [DispId(1610743851)]
        public virtual extern void AddVirtualDir(
            [In()] [MarshalAs(UnmanagedType.BStr)] string VirtualDir, 
            [In()] [MarshalAs(UnmanagedType.BStr)] string RealDir);

        /// <summary>
        /// DISPID: 0x6002002e
        /// </summary>
        [DispId(1610743854)]
        public virtual extern void SetThreadCallback(
            [In()] int CallbackAddress, 
            [In()] int CallbackParam);

        /// <summary>
        /// DISPID: 0x60020030
        /// </summary>
        [DispId(1610743856)]
        public virtual extern bool SaveConfig([In()] [MarshalAs(UnmanagedType.BStr)] string Location);

        /// <summary>
        /// DISPID: 0x60020031
        /// </summary>
        [DispId(1610743857)]
        public virtual extern bool LoadConfig([In()] [MarshalAs(UnmanagedType.BStr)] string Location);

        /// <summary>
        /// DISPID: 0x60020032
        /// </summary>
        [DispId(1610743858)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Collection MIMETypes();

        /// <summary>
        /// DISPID: 0x60020033
        /// </summary>
        [DispId(1610743859)]
        public virtual extern int Port { get; }

        /// <summary>
        /// DISPID: 0x60020034
        /// </summary>
        [DispId(1610743860)]
        public virtual extern string DefaultDirectory { get; }

        /// <summary>
        /// DISPID: 0x60000004
        /// </summary>
        [DispId(1610612740)]
        public virtual extern event DServer_events_PageRequestedEventHandler PageRequested;

        /// <summary>
        /// DISPID: 0x60000001
        /// </summary>
        [DispId(1610612737)]
        public virtual extern event DServer_events_DebugASPPageEventHandler DebugASPPage;
    }
}
