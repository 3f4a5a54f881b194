/*
 * Entry point: sets up a log folder under the temp directory, starts the database object and runs
 * its update, logging Start and End.
 */
using System;
using System.IO;
using System.Data.SqlClient;
using AMS_DBTools;

namespace SPM_DBUpdater
{
    class CProgram
    {
        public static void Main()
        {
            string temppath = Path.GetTempPath();
            string logPath = temppath + "Ams/LogDataBase";
            CParameters.setPath(logPath);
            CParameters.cout("Start");
            CTitaniumDB SPM_DB = new CTitaniumDB();
            SPM_DB.start();
            try
            {
                SPM_DB.updateDatabase();
            }
            catch (Exception ex)
            {
                CParameters.cout("error in main " + ex.Message);               
                // A failed update is logged and the process exits with code -1, so End appears
                // only on success.
                Environment.Exit(-1);
            }
            CParameters.cout("End");
            
        }
    }

}
