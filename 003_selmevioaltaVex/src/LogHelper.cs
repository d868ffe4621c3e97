/*
 * Holds five log4net loggers fetched by name: info, error, exception, complement and LogDubug.
 * Each has an enable flag, and there is also an isinit flag. Every member is static, so all
 * callers share one set, and all the flags start false.
 */
using log4net ;
using log4net.Config;

namespace selmevio.altaVex
{
    public class LogHelper
    {
      static  private bool isinit = false;
      /// <summary>
      /// The loggers are fetched when the class is first used, so the log4net configuration decides
      /// where each named logger writes.
      /// </summary>
      static private readonly log4net.ILog LogInfo = log4net.LogManager.GetLogger("LogInfo");
      static private readonly log4net.ILog LogError = log4net.LogManager.GetLogger("LogError");
      static private readonly log4net.ILog LogException = log4net.LogManager.GetLogger("LogException");
      static private readonly log4net.ILog LogComplement = log4net.LogManager.GetLogger("LogComplement");
      static private readonly log4net.ILog LogDubug = log4net.LogManager.GetLogger("LogDubug");
      static private bool LogInfoEnable = false;
      static private bool LogErrorEnable = false;
      static private bool LogExceptionEnable = false;
      static private bool LogComplementEnable = false;
      static private bool LogDubugEnable = false;
    }
}
