// Stand-in for the WEBSvr2 server component, which is Windows COM and not to be had here.
// The members that Catonet2 calls work on a site folder; the others throw NotSupportedException.
using System;
using System.IO;
using Interop.WEBSvr2;

namespace WEBSvr2
{
    public class Server : MarshalByRefObject, Interop.WEBSvr2.Server
    {
        public Server(string siteFolder, int port)
        {
            DefaultDirectory = Path.GetFullPath(siteFolder).TrimEnd(Path.DirectorySeparatorChar) + Path.DirectorySeparatorChar;
            Port = port;
        }

        // Ends with a path separator: Catonet2 appends file names to it.
        public string DefaultDirectory { get; }

        public int Port { get; }

        public string MapVirtualPath(string InPath)
        {
            return Path.Combine(DefaultDirectory, InPath.TrimStart('/').Replace('/', Path.DirectorySeparatorChar));
        }

        public override object InitializeLifetimeService()
        {
            return null;
        }

        public string URLEncode(string EncodeString) { throw new NotSupportedException(); }
        public void SetCallback(int CallbackFn, int CallbackParam) { throw new NotSupportedException(); }
        public bool StartServer() { throw new NotSupportedException(); }
        public bool StopServer() { throw new NotSupportedException(); }
        public bool InitComponent(string LicenseKey) { throw new NotSupportedException(); }
        public bool AddASPObject(string ScriptingName, object ObjectInstance) { throw new NotSupportedException(); }
        public void ExecuteASPPage_FromFile(string FileName, object RequestObject, object ResponseObject) { throw new NotSupportedException(); }
        public void SetIncludeCallback(int CallbackFn, int CallbackParam) { throw new NotSupportedException(); }
        public bool InitSSL(string PrivateKeyFile, string CertificateFile, string PrivatePassword) { throw new NotSupportedException(); }
        public void SetEventHandler(object EventHandler) { throw new NotSupportedException(); }
        public void AddVirtualDir(string VirtualDir, string RealDir) { throw new NotSupportedException(); }
        public void SetThreadCallback(int CallbackAddress, int CallbackParam) { throw new NotSupportedException(); }
        public bool SaveConfig(string Location) { throw new NotSupportedException(); }
        public bool LoadConfig(string Location) { throw new NotSupportedException(); }
        public Collection MIMETypes() { throw new NotSupportedException(); }

        public event DServer_events_PageRequestedEventHandler PageRequested
        {
            add { throw new NotSupportedException(); }
            remove { throw new NotSupportedException(); }
        }

        public event DServer_events_DebugASPPageEventHandler DebugASPPage
        {
            add { throw new NotSupportedException(); }
            remove { throw new NotSupportedException(); }
        }
    }
}
