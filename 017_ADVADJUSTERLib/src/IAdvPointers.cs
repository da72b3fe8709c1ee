/*
 * Declares the dual COM collection of pointers: Item looks one up, Count reports how many there
 * are, Add returns a new one, and Remove and RemoveAll take them away.
 */
namespace ADVADJUSTERLib
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("02AC02BC-D3BA-4DDF-A342-56797C6E7114")]
    [DefaultMember("Item")]
    [ComImport]
    public interface IAdvPointers
    {
        /// <summary>
        /// Item has DispId 0 and is the DefaultMember, so late-bound indexing lands on it. Index is
        /// a VARIANT, and the COM object decides which types it accepts.
        /// </summary>
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        IAdvPointer Item([MarshalAs(UnmanagedType.Struct)] object Index);
        [DispId(1)]
        int Count { [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        IAdvPointer Add();
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RemoveAll();
    }
}
