/*
 * Declares an empty public class with no members.
 */
namespace selmevio.dalleNo
{
    public class EncodingManage
    {
    }
}
