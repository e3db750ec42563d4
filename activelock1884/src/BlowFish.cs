using System.Runtime.InteropServices;

namespace activelock1884
{
    /// <summary>
    /// Coclass interface of BlowFish: the dual interface plus the event of its source interface.
    /// </summary>
    [ComImport]
    [Guid("D28EC304-E893-4C56-A76A-2856614DCE92")]
    [CoClass(typeof(BlowFishClass))]
    public interface BlowFish : _BlowFish, __BlowFish_Event
    {
    }

    /// <summary>
    /// Managed event of the __BlowFish source interface, relayed by __BlowFish_EventProvider.
    /// </summary>
    [ComVisible(false)]
    [ComEventInterface(typeof(__BlowFish), typeof(__BlowFish_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __BlowFish_Event
    {
        event __BlowFish_ProgressEventHandler Progress;
    }
}
