/*
 * Declares the managed view of a COM text-parsing component so .NET code can create it, call its
 * parsing methods and receive its parse notifications. TextParserClass is the creatable coclass.
 * Its extern members have no managed body, so the runtime forwards each call to the underlying COM
 * object.
 */
namespace Interop.WEBSvr2
{
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security;


    /// <summary>
    /// Dual interface: callers bind through the vtable or through IDispatch using the DispIds
    /// below, so those ids must match the component's type library.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [Guid("B6C8A8E4-9235-11D4-99AE-0008C724300C")]
    [SuppressUnmanagedCodeSecurity]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface TextParser
    {
        [DispId(0x60020004)]
        string ParseFile([MarshalAs(UnmanagedType.BStr), In] string FileName);
        [DispId(0x60020005)]
        string ParseString([MarshalAs(UnmanagedType.BStr), In] string InputString);
        /// <summary>
        /// DispId 0 marks this as the default member, matching the DefaultMember attribute on the
        /// class.
        /// </summary>
        [DispId(0)]
        void SetParseCallback([In] int CallbackFn, [In] int CallbackParam);
    }

    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    [Guid("E185D663-B192-11D4-99AE-0008C724300C")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComEventInterface(typeof(DTextParser_events), typeof(DTextParser_events_EventProvider))]
    public interface DTextParser_events_Event
    {
        [DispId(0)]
        event DTextParser_events_ParseEventHandler Parse;
    }

    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("E185D662-B192-11D4-99AE-0008C724300C")]
    [ComSourceInterfaces("Interop.WEBSvr2.DTextParser_events\0\0")]
    [ComImport]
    [DefaultMember("SetParseCallback")]
    public class TextParserClass : ITextParser, TextParser, DTextParser_events_Event
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020004)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string ParseFile([MarshalAs(UnmanagedType.BStr), In] string FileName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020005)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string ParseString([MarshalAs(UnmanagedType.BStr), In] string InputString);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        public virtual extern void SetParseCallback([In] int CallbackFn, [In] int CallbackParam);

        [DispId(0)]
        public virtual extern event DTextParser_events_ParseEventHandler Parse;
    }
}
