/*
 * Opens Windows Explorer with the last saved file selected, or on the mod folder beside the
 * running assembly when that file is absent. The return value tells which of the two was opened.
 */
using System;
using System.IO;		// file name checks.
using System.Diagnostics;
using System.Reflection;	// this assembly location

namespace MM_N400
{
    public static class filedialog_help
    {
        /// <summary>
        /// Starts empty, and File.Exists is false for an empty name, so the folder fallback runs
        /// until a real path is stored here.
        /// </summary>
        public static String last_saved_file_name = String.Empty;
        public static bool open_file_location()
        {
            {//explorer /select,"c:\temp\myfile.txt"
                if (File.Exists(last_saved_file_name))
                {
                    Process.Start(new ProcessStartInfo { FileName = "explorer", Arguments = String.Format("/e, /select, \"{0}\"", last_saved_file_name) });
                    return true;
                }
                else
                {
                    String exe_path = Assembly.GetExecutingAssembly().Location;
                    exe_path = Path.GetDirectoryName(exe_path);
                    exe_path = Path.Combine(exe_path, "mod");

                    Process.Start(new ProcessStartInfo { FileName = "explorer", Arguments = String.Format("/e, \"{0}\"", exe_path) });
                    return false;
                }
            }
        }
    }
}
