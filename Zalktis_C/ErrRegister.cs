/*
 * Keeps exception logging from failing its caller. Both methods pass the exception, with an empty
 * tag or the given Tags, to Logs.WriterExceptionLogRecord on the FileDbSyspaz channel. Each
 * returns true only if that call finished without throwing.
 */
namespace Zalktis_C
{
    using System;

    public static class ErrRegister
    {
        public static bool ErrorReg(Exception ex)
        {
            bool success;
            try
            {
                Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbSyspaz);
                success = true;
            }
            catch
            {
                success = false;
            }
            return success;
        }

        public static bool ErrorWithArgsReg(Exception ex, string Tags)
        {
            bool success;
            try
            {
                Logs.WriterExceptionLogRecord(ex, Tags, Logs.Channels.FileDbSyspaz);
                success = true;
            }
            catch
            {
                success = false;
            }
            return success;
        }
    }
}
