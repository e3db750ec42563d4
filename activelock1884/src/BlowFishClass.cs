/*
 * Managed proxy for the BlowFish COM class. Creating it instantiates the registered COM object by
 * its class GUID. Every method is an extern InternalCall that the runtime forwards to that object
 * under the same DispIds as _BlowFish. Strings travel as BSTRs and byte data as an Array, all by
 * reference, so the COM side may write back into the caller's variables.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace activelock1884
{
    /// <summary>
    /// ComSourceInterfaces takes a null-separated, double-null-terminated list of names; here
    /// __BlowFish is the only event source.
    /// </summary>
    [ComImport]
    [Guid("40B7D290-E3C5-4141-9DAC-F1E223736B34")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("activelock1884.__BlowFish\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class BlowFishClass : _BlowFish, BlowFish, __BlowFish_Event
    {
        /// <summary>
        /// With a void return, any output of the call can reach the caller only through the ref
        /// ByteArray.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        public virtual extern void EncryptByte([In] [Out] ref Array ByteArray, [In] [Out] [MarshalAs(UnmanagedType.BStr)] [Optional] ref string Key);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string EncryptString([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string Text, [In] [Out] [MarshalAs(UnmanagedType.BStr)] [Optional] ref string Key);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string DecryptString([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string Text, [In] [Out] [MarshalAs(UnmanagedType.BStr)] [Optional] ref string Key);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        public virtual extern void EncryptFile([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string SourceFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string DestFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] [Optional] ref string Key);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        public virtual extern void DecryptFile([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string SourceFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string DestFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] [Optional] ref string Key);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        public virtual extern void DecryptByte([In] [Out] ref Array ByteArray, [In] [Out] [MarshalAs(UnmanagedType.BStr)] [Optional] ref string Key);

        /// <summary>
        /// An extern event: add and remove go through __BlowFish_Event, whose ComEventInterface
        /// attribute routes them to __BlowFish_EventProvider.
        /// </summary>
        public virtual extern event __BlowFish_ProgressEventHandler Progress;
    }
}
