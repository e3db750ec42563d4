/*
 * Handler with no arguments, run by the sink helper's InvalidDate.
 */
using System.Runtime.InteropServices;

namespace activelock1884
{
    [ComVisible(false)]
    public delegate void __ActiveLock_InvalidDateEventHandler();
}
