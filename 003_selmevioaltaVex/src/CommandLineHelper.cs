/*
 * Declares a public helper type whose only member is an empty constructor.
 */
namespace selmevio.altaVex
{
    public class CommandLineHelper
    {
        public CommandLineHelper()
        {
            
        }
    }
}
