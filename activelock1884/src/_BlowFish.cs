/*
 * Dual COM interface with the BlowFish operations: byte arrays, strings and files are each
 * encrypted or decrypted, with an optional Key. BlowFishClass implements it with identical
 * DispIds. The BlowFish coclass interface carries the same GUID, so late-bound and early-bound
 * callers reach the same members.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace activelock1884
{
    [Guid("D28EC304-E893-4C56-A76A-2856614DCE92")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComConversionLoss]
    public interface _BlowFish
    {
        /// <summary>
        /// These DispIds must stay equal to those in BlowFishClass, because late-bound callers
        /// dispatch by number, not by name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        void EncryptByte([In] [Out] ref Array ByteArray, [In] [Out] [MarshalAs(UnmanagedType.BStr)] [Optional] ref string Key);

        /// <summary>
        /// Text and the return value are both marshalled as BSTRs; Text is also by reference and
        /// may be written back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string EncryptString([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string Text, [In] [Out] [MarshalAs(UnmanagedType.BStr)] [Optional] ref string Key);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string DecryptString([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string Text, [In] [Out] [MarshalAs(UnmanagedType.BStr)] [Optional] ref string Key);

        /// <summary>
        /// Both paths are BSTRs passed by reference; with no return value, a failing HRESULT
        /// surfaces only as an exception from the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        void EncryptFile([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string SourceFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string DestFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] [Optional] ref string Key);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        void DecryptFile([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string SourceFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string DestFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] [Optional] ref string Key);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        void DecryptByte([In] [Out] ref Array ByteArray, [In] [Out] [MarshalAs(UnmanagedType.BStr)] [Optional] ref string Key);
    }
}
