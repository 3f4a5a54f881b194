using AMS_DBTools;

namespace SPM_DBUpdater
{
    /// <summary>
    /// The SPM database that Program steps: start() opens the database named by the registry
    /// settings (Params, read by CDBAccess), updateDatabase() runs CUpdater until versionbdd holds
    /// the last version.
    /// </summary>
    class CTitaniumDB
    {
        private CDBAccess m_dba;

        public void start()
        {
            m_dba = new CDBAccess();
            m_dba.openBase();
        }

        public void updateDatabase()
        {
            new CUpdater(m_dba).Update();
        }
    }
}
