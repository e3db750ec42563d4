/*
 * Dispatch-only event interface of BlowFish: the object calls Progress, DispId 1, on each advised
 * sink, and __BlowFish_SinkHelper forwards Percent to its delegate.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace activelock1884
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("F687BF9F-67FF-4471-897C-073F80341E29")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface __BlowFish
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Progress([In] [Out] ref int Percent);
    }
}
