/*
 * Converts loosely typed values to DateTime with fixed US English parsing rules, so results do not
 * depend on the machine's regional settings. IsDate_US accepts exactly the inputs that CDate_US
 * converts, so callers can test a value first and then convert it.
 */
using System;
using System.Globalization;

namespace MM_N400
{
    public static class DateFix
    {
        private static CultureInfo cinfo = CultureInfo.CreateSpecificCulture("en-US");

        public static DateTime CDate_US(object date_obj)
        {
            DateTime a;

            if (date_obj is DateTime)
                return (DateTime)date_obj;

            if (date_obj is string)
                if (DateTime.TryParse(date_obj as string, cinfo, DateTimeStyles.None, out a))
                    return a;

            // Null, non-string objects and unparsable strings all end here, so the caller gets the
            // OLE Automation zero date instead of an exception.
            return DateTime.FromOADate(0);
        }

        public static bool IsDate_US(object Expression)
        {
            if (Expression == null)
                return false;

            if (Expression is DateTime)
                return true;

            String temp_string = Expression as String;
            if (temp_string != null)
            {
                return DateTime.TryParse(temp_string, cinfo, DateTimeStyles.None, out _);
            }

            return false;    // neither can be dated
        }   
    }
}
