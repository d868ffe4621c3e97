namespace selmevio.dalleNo
{
    public class VFileReader
    {
    }
}
