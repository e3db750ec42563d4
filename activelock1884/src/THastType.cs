/*
 * Six hash-type constants; they take values 0 to 5 in declaration order.
 */
using System.Runtime.InteropServices;

namespace activelock1884
{
    [Guid("6C1AFDF7-5CA1-43A4-BE5C-1A4A5917D336")]
    public enum THastType
    {
        htSHA1AA1,
        htSHA1AA2,
        htMD5AA1,
        htMD5AA2,
        htMD5AB1,
        htMD5AB2
    }
}
