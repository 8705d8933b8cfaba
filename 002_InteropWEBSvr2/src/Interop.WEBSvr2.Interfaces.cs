#pragma warning disable CS1591

namespace Interop.WEBSvr2
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    
    /// <summary>
    /// Key/value store with explicit locking. DefaultMember Value matches DISPID 0 below, so a
    /// late-bound caller can write app(key) and reach get_Value or the put members. The TypeLibType
    /// flags record the type library's hidden, dual, non-extensible and dispatchable attributes.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("E185D669-B192-11D4-99AE-0008C724300C")]
    [System.Reflection.DefaultMemberAttribute("Value")]
    public interface ICASPApplication
    {
        /// <summary>
        /// Lock and Unlock are two independent calls with no scope object. A caller that locks has
        /// only Unlock to release it, so Unlock belongs in a finally block to run even when code in
        /// between throws.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        void Lock();
        
        /// <summary>
        /// Must stay declared right after Lock. Reordering any member here changes which native
        /// vtable slot each managed method calls.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743809)]
        void Unlock();
        
        /// <summary>
        /// The key crosses as a BSTR and the result comes back as a VARIANT unpacked to object. A
        /// VT_I4 arrives as a boxed int, a string as string, and a COM object as a wrapper to cast
        /// or use late-bound.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object get_Value([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrKey);
        
        /// <summary>
        /// let_Value and set_Value share DISPID 0 with get_Value, following the type library import
        /// convention: let_ is the property put and set_ the put-by-reference. outValue is an In
        /// parameter despite its name; it carries the new value, and it comes last as COM requires
        /// for parameterized property puts.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        void let_Value([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrKey, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object outValue);
        
        /// <summary>
        /// The by-reference put for the same key. The get, let, set order must match the native
        /// vtable, so keep the three together in this sequence.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        void set_Value([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrKey, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object outValue);
    }
    
    /// <summary>
    /// Server helper object. DefaultMember CreateObject matches the DISPID 0 member, so late-bound
    /// server(progId) resolves to CreateObject. None of these members uses PreserveSig, so a
    /// failing HRESULT from any of them surfaces as a COMException.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("E185D666-B192-11D4-99AE-0008C724300C")]
    [System.Reflection.DefaultMemberAttribute("CreateObject")]
    public interface ICASPServer
    {
        /// <summary>
        /// Takes a path as a BSTR and returns nothing. Any result of the executed file is visible
        /// only through side effects on other objects, not through this call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743811)]
        void Execute([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FilePath);
        
        /// <summary>
        /// Returned as a bare IDispatch marshaled to object. Its members can only be reached
        /// late-bound, for example through dynamic or Type.InvokeMember.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743812)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object GetLastError();
        
        /// <summary>
        /// String in, string out, both as BSTR. A null managed string goes across as a null BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743813)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string HTMLEncode([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string inString);
        
        /// <summary>
        /// Same shape as IRequest.MapPath but a separate member on a separate interface with its
        /// own DISPID. Calling one does not go through the other.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743814)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string MapPath([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string inString);
        
        /// <summary>
        /// Like Execute, takes a file path BSTR and returns nothing. The two have distinct DISPIDs
        /// and slots, so swapping their declarations would swap which native function each name
        /// invokes.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743815)]
        void Transfer([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FilePath);
        
        /// <summary>
        /// BSTR in and out, same marshaling as HTMLEncode.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743816)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string URLEncode([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string inString);
        
        /// <summary>
        /// DISPID 0 makes this the default member. It is declared last, so its vtable slot follows
        /// URLEncode. Inserting a member above it would make this name call a different native
        /// function.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object CreateObject([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ProgID);
    }
    
    /// <summary>
    /// Session-scoped store. Its Value accessors have the same get, let, set shape as
    /// ICASPApplication but take bstrIndex. It has no Lock or Unlock, and adds Abandon at its first
    /// slot.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("E185D66F-B192-11D4-99AE-0008C724300C")]
    [System.Reflection.DefaultMemberAttribute("Value")]
    public interface ICASPSession
    {
        /// <summary>
        /// PreserveSig with a void return means the HRESULT from Abandon is discarded rather than
        /// converted to an exception. This is the only member in these interfaces with that
        /// behavior, so callers get no exception when it fails.
        /// </summary>
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743818)]
        void Abandon();
        
        /// <summary>
        /// Reads by bstrIndex and returns the VARIANT content as object. The boxed type of the
        /// stored value decides what comes back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object get_Value([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrIndex);
        
        /// <summary>
        /// Property put at DISPID 0. outValue is an input carrying the value to store, and
        /// bstrIndex selects the entry.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        void let_Value([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrIndex, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object outValue);
        
        /// <summary>
        /// Put-by-reference counterpart of let_Value. The get, let, set order has to stay as
        /// declared to line up with the native vtable.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        void set_Value([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrIndex, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object outValue);
    }
    
    /// <summary>
    /// Cookie collection whose only declared member is the enumerator. foreach over it goes through
    /// IEnumerable and lands on the GetEnumerator below.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("E185D66C-B192-11D4-99AE-0008C724300C")]
    public interface ICHTTPCookie : System.Collections.IEnumerable
    {
        /// <summary>
        /// DISPID -4 is the standard COM new-enum identifier. The framework's
        /// EnumeratorToEnumVariantMarshaler wraps the native IEnumVARIANT as an IEnumerator. The
        /// new modifier hides IEnumerable.GetEnumerator so this marshaled declaration is the one
        /// bound. The assembly-qualified marshaler name is split over concatenated literals only
        /// for line length.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11" +
            "d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// General key/value collection. It offers enumeration, removal, indexed reading and keyed
    /// adding, and each member sits in its own vtable slot in the order written.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("E185D65D-B192-11D4-99AE-0008C724300C")]
    public interface ICollection : System.Collections.IEnumerable
    {
        /// <summary>
        /// Same DISPID -4 enumerator and custom marshaler as ICHTTPCookie. Each element arrives as
        /// object unpacked from a VARIANT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11" +
            "d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// RemoveAll and Clear are separate native members with different DISPIDs (1610743810 and
        /// 1). Replacing one with the other changes which native function runs.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743810)]
        void RemoveAll();
        
        /// <summary>
        /// Takes no arguments and returns nothing. DISPID 1 is what a late-bound Clear call
        /// resolves to.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void Clear();
        
        /// <summary>
        /// Item goes as a VARIANT, so the boxed type the caller passes reaches the native side
        /// unchanged. For example, a string yields VT_BSTR and an int yields VT_I4.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void Remove([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Item);
        
        /// <summary>
        /// Index is Optional and typed as a VARIANT. From C#, pass Type.Missing to omit it; it then
        /// travels as VT_ERROR with DISP_E_PARAMNOTFOUND, the COM signal for a left-out argument.
        /// As DISPID 0, this is also the late-bound default.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object get_Item([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Key is a BSTR and Value a VARIANT. The result is a bare IDispatch, usable only
        /// late-bound or after a cast to a matching interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743813)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object Add([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Key, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Value);
    }
    
    /// <summary>
    /// Indexed item list with separate key and value accessors, each pair sharing one DISPID so
    /// late-bound callers see them as one parameterized property.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("E185D660-B192-11D4-99AE-0008C724300C")]
    public interface IItem : System.Collections.IEnumerable
    {
        /// <summary>
        /// Same DISPID -4 enumeration as the other enumerable interfaces, converted by the same
        /// custom marshaler.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11" +
            "d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// get_Key and set_Key share DISPID 1610743815 as the get and put of one parameterized
        /// property. Index is optional, and Type.Missing omits it as in ICollection.get_Item.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743815)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string get_Key([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Index comes first and the new key string last, as COM orders parameterized puts.
        /// outValue is an input despite its name.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743815)]
        void set_Key([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string outValue);
        
        /// <summary>
        /// get_Item and set_Item share DISPID 1610743814. The value returns as a VARIANT unpacked
        /// to object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743814)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object get_Item([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Put half of Item. The value goes last as a VARIANT, so the boxed type the caller passes
        /// is what gets stored.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743814)]
        void set_Item([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object outValue);
    }
    
    /// <summary>
    /// Image capture object working on window handles, sizes and IDispatch picture or control
    /// objects. Its bool results marshal as VARIANT_BOOL, the COM default for Boolean on interface
    /// methods.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("A0A563DF-30A7-472A-A9C1-282FE4E24524")]
    [System.Reflection.DefaultMemberAttribute("Value")]
    public interface IPNGCapturer
    {
        /// <summary>
        /// The handle and both dimensions travel as 32-bit ints. A window handle held as IntPtr has
        /// to be converted to int by the caller, and sizes are plain pixel counts such as 800 and
        /// 600.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743811)]
        bool Init([System.Runtime.InteropServices.InAttribute()] int WindowHandle, [System.Runtime.InteropServices.InAttribute()] int PictWidth, [System.Runtime.InteropServices.InAttribute()] int PictHeight);
        
        /// <summary>
        /// Takes no arguments and returns nothing. Its DISPID (1610743816) is not adjacent to
        /// Init's, which affects only late binding; early-bound calls still follow declaration
        /// order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743816)]
        void ReleaseMemory();
        
        /// <summary>
        /// Takes a single window handle as an int and returns a bool result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743817)]
        bool Form2PNG([System.Runtime.InteropServices.InAttribute()] int WindowHandle);
        
        /// <summary>
        /// Takes an IDispatch control plus four ints for the parent's left, top, width and height,
        /// in that order. Swapping arguments of the same type compiles silently but sends different
        /// coordinates.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743818)]
        void RefreshInvisibleControl(
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object ControlObject, 
                        [System.Runtime.InteropServices.InAttribute()] int ParentLeft, 
                        [System.Runtime.InteropServices.InAttribute()] int ParentTop, 
                        [System.Runtime.InteropServices.InAttribute()] int ParentWidth, 
                        [System.Runtime.InteropServices.InAttribute()] int ParentHeight);
        
        /// <summary>
        /// Parameterless; the bool result is the only feedback from the native side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743820)]
        bool MemDC2PNG();
        
        /// <summary>
        /// The picture argument is marshaled as IDispatch, so the caller must pass a COM-visible
        /// object exposing that interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743823)]
        bool Pct2Png([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Pict);
    }
    
    /// <summary>
    /// Request data for the current call: raw body bytes, path mapping, request metadata as
    /// read-only strings, and server variables by name.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("E185D65A-B192-11D4-99AE-0008C724300C")]
    public interface IRequest
    {
        /// <summary>
        /// Count is an int and the result a VARIANT unpacked to object. Its runtime type, such as a
        /// byte array from a SAFEARRAY, depends on what the native side fills in.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743830)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object BinaryRead([System.Runtime.InteropServices.InAttribute()] int Count);
        
        /// <summary>
        /// Same BSTR in, BSTR out shape as ICASPServer.MapPath, under its own DISPID on this
        /// interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743835)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string MapPath([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string InPath);
        
        /// <summary>
        /// A get-only property occupies one vtable slot for its getter. Adding a setter would
        /// insert a slot and shift every member after it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743836)]
        string RequestType { get; }
        
        /// <summary>
        /// Another get-only string occupying one slot, between RequestType and Body.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743837)]
        string RequestPage { get; }
        
        /// <summary>
        /// Read-only string. How large bodies are represented is decided by the native getter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743838)]
        string Body { get; }
        
        /// <summary>
        /// Read-only string, last of the four property getters before ServerVariables.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743839)]
        string DefaultResponseFile { get; }
        
        /// <summary>
        /// Name goes as a BSTR and the value returns as a VARIANT unpacked to object, so callers
        /// should check its runtime type before casting.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743840)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object ServerVariables([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
    }
    
    /// <summary>
    /// Response builder. DefaultMember Write matches DISPID 0, so a late-bound response(content)
    /// calls Write. It covers body writing, headers, cookies, status and control flags as get/set
    /// properties at the end.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("E185D657-B192-11D4-99AE-0008C724300C")]
    [System.Reflection.DefaultMemberAttribute("Write")]
    public interface IResponse
    {
        /// <summary>
        /// Content is a VARIANT, so strings, numbers and arrays are all accepted at this boundary.
        /// What each type becomes in the output depends on the native side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        void Write([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Content);
        
        /// <summary>
        /// Takes a file name as a BSTR. WriteFileEx below adds an offset and length for partial
        /// writes.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743809)]
        void WriteFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// Takes no arguments. Its slot sits between WriteFile and WriteImageFile.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743810)]
        void Flush();
        
        /// <summary>
        /// Takes an image file name as a BSTR and returns nothing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743811)]
        void WriteImageFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ImageFileName);
        
        /// <summary>
        /// NewPage goes across as a BSTR. Any exception means the native call returned a failing
        /// HRESULT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743822)]
        void Redirect([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string NewPage);
        
        /// <summary>
        /// Passes a raw address and byte count as ints. Managed memory must be pinned or unmanaged
        /// for the whole call, and its address converted to int; for example, a 1024-byte unmanaged
        /// buffer passes its pointer and 1024.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743823)]
        void WriteMemBytes([System.Runtime.InteropServices.InAttribute()] int MemoryPtr, [System.Runtime.InteropServices.InAttribute()] int MemorySize);
        
        /// <summary>
        /// Name, Value, Path and Domain are BSTRs and Expires is an int. The five arguments are
        /// positional, so all must be supplied from C#.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743825)]
        void AddCookie([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Value, [System.Runtime.InteropServices.InAttribute()] int Expires, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Domain);
        
        /// <summary>
        /// Name and value are both BSTRs. Its DISPID (1610743840) is out of sequence with its
        /// neighbours, which matters only for late-bound calls.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743840)]
        void AddHeader([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Value);
        
        /// <summary>
        /// Takes one BSTR and returns nothing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743828)]
        void AppendToLog([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Data);
        
        /// <summary>
        /// Data is a VARIANT. A managed byte[] boxed into it goes across as a SAFEARRAY of VT_UI1.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743841)]
        void BinaryWrite([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Data);
        
        /// <summary>
        /// Parameterless. It is separate from ICollection.Clear despite the shared name, since it
        /// lives on another interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743830)]
        void Clear();
        
        /// <summary>
        /// Parameterless and returns nothing. Any exception it raises comes from a failing native
        /// HRESULT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743831)]
        void End();
        
        /// <summary>
        /// Both indexes are ints. For example, StartIndex 0 and EndIndex 99 are passed as given,
        /// with no managed range check.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743846)]
        void WritePart([System.Runtime.InteropServices.InAttribute()] int StartIndex, [System.Runtime.InteropServices.InAttribute()] int EndIndex);
        
        /// <summary>
        /// Offset and Length are ints, so a file region beyond 2147483647 bytes cannot be addressed
        /// through this call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743848)]
        void WriteFileEx([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] int Offset, [System.Runtime.InteropServices.InAttribute()] int Length);
        
        /// <summary>
        /// Content is a VARIANT like Write, plus an int MaxLen passed as given.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743849)]
        void WriteEx([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Content, [System.Runtime.InteropServices.InAttribute()] int MaxLen);
        
        /// <summary>
        /// Takes one int size. Like the other void members, it reports failure only as a
        /// COMException.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743850)]
        void ReserveSpace([System.Runtime.InteropServices.InAttribute()] int ResponseSpace);
        
        /// <summary>
        /// Status is a 16-bit short, so an int status such as 404 needs a cast. Values above 32767
        /// do not fit.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743851)]
        short Code { get; set; }
        
        /// <summary>
        /// A get/set property takes two vtable slots, getter then setter. Each of the five
        /// properties at the end contributes two slots in this order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743852)]
        string ContentType { get; set; }
        
        /// <summary>
        /// String get and set, both marshaled as BSTR like ContentType.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743853)]
        string CacheControl { get; set; }
        
        /// <summary>
        /// Marshaled as VARIANT_BOOL, so the native side sees true as -1 and false as 0.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743854)]
        bool KeepConnection { get; set; }
        
        /// <summary>
        /// Last member and last two slots of the interface. New members appended after it keep all
        /// earlier slots in place.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743855)]
        bool CancelDefaultProcessing { get; set; }
    }
}
