// Stand-in for the WEBSvr2 server component's Response, which is Windows COM and not to be had
// here. It keeps what is sent, for the start to print; members that Catonet2 does not call
// throw NotSupportedException.
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace WEBSvr2
{
    public class Response : MarshalByRefObject, Interop.WEBSvr2.Response
    {
        public readonly List<KeyValuePair<string, string>> Headers = new List<KeyValuePair<string, string>>();
        public readonly MemoryStream Output = new MemoryStream();

        public short Code { get; set; } = 200;

        public string ContentType { get; set; }

        public string CacheControl { get; set; }

        public bool KeepConnection { get; set; } = true;

        public bool CancelDefaultProcessing { get; set; }

        public void AddHeader(string Name, string Value)
        {
            Headers.Add(new KeyValuePair<string, string>(Name, Value));
        }

        public void Write(object Content)
        {
            byte[] bytes = Encoding.UTF8.GetBytes(Convert.ToString(Content));
            Output.Write(bytes, 0, bytes.Length);
        }

        public void WriteEx(object Content, int MaxLen)
        {
            byte[] bytes = (byte[])Content;
            Output.Write(bytes, 0, Math.Min(MaxLen, bytes.Length));
        }

        public void WriteFileEx(string FileName, int Offset, int Length)
        {
            using (FileStream file = File.OpenRead(FileName))
            {
                byte[] bytes = new byte[Length];
                file.Position = Offset;
                Output.Write(bytes, 0, file.Read(bytes, 0, Length));
            }
        }

        public void Flush()
        {
            Output.Flush();
        }

        public override object InitializeLifetimeService()
        {
            return null;
        }

        public void WriteFile(string FileName) { throw new NotSupportedException(); }
        public void WriteImageFile(string ImageFileName) { throw new NotSupportedException(); }
        public void Redirect(string NewPage) { throw new NotSupportedException(); }
        public void WriteMemBytes(int MemoryPtr, int MemorySize) { throw new NotSupportedException(); }
        public void AddCookie(string Name, string Value, int Expires, string Path, string Domain) { throw new NotSupportedException(); }
        public void AppendToLog(string Data) { throw new NotSupportedException(); }
        public void BinaryWrite(object Data) { throw new NotSupportedException(); }
        public void Clear() { throw new NotSupportedException(); }
        public void End() { throw new NotSupportedException(); }
        public void WritePart(int StartIndex, int EndIndex) { throw new NotSupportedException(); }
        public void ReserveSpace(int ResponseSpace) { throw new NotSupportedException(); }
    }
}
