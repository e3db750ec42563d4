/*
 * Percent is by reference, so a handler may change the value.
 */
using System.Runtime.InteropServices;

namespace activelock1884
{
    [ComVisible(false)]
    public delegate void __BlowFish_ProgressEventHandler([In] [Out] ref int Percent);
}
