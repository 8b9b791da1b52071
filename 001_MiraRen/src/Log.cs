/*
 * Defines log levels ERROR 0 to DEBUG 2 and a static WriteLine(text, level) entry point.
 */
namespace MiraRen
{
    public class Log
    {
        public enum Level
        {
            ERROR = 0,
            INFO = 1,
            DEBUG = 2
        }

        static Log()
        {
        }

        public static void WriteLine(string text, Level detail)
        {
        }
    }
}
