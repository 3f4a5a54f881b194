/*
 * Appends timestamped lines to a per-run log file; call setPath before cout, since path names a
 * file only after setPath adds the Log_ suffix.
 */
using System;
using System.Windows.Forms;
using System.IO;
using AMS_DBTools;

namespace SPM_DBUpdater
{
    static class CParameters
    {
        private static string path =@"c:/Temp/LogCicleGenial";
        
        public static void setPath(string newpath)
        {
            path=newpath;
            if (!System.IO.Directory.Exists(path))
            {
                System.IO.Directory.CreateDirectory(path);
                File.SetAttributes(path, FileAttributes.Directory | FileAttributes.Hidden);
            }
            // Parts are not zero-padded (month 3, minute 7 give _3_..._7), and runs in the same
            // minute share one file.
            path+="/Log_"+DateTime.Now.Year+"_"+DateTime.Now.Month+"_"+DateTime.Now.Day+"_"+DateTime.Now.Hour+"_"+DateTime.Now.Minute+".txt"; 
        }

        public static void cout(string txt)
        {
            using (StreamWriter outfile = new StreamWriter(path, true))
            {
                outfile.WriteLine(DateTime.Now.TimeOfDay+"> "+ txt);
            }
                
        }
    }
}
