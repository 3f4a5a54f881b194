// Stands in for CrystalDecisions.CrystalReports.Engine.ReportDocument (Crystal Reports for .NET).
// Not a report engine: Load keeps the named report file, SetDataSource keeps the data handed to it,
// the viewer shows that data as plain tables and PrintToPrinter prints those tables on the printer
// named in PrintOptions.PrinterName.
using System;
using System.Collections;
using System.Data;
using System.IO;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : IDisposable
    {
        private readonly PrintOptions m_printOptions = new PrintOptions();
        private string m_fileName;
        private DataSet m_data;

        public ReportDocument()
        {
        }

        public PrintOptions PrintOptions
        {
            get { return m_printOptions; }
        }

        // The report file that Load was given.
        internal string FileName
        {
            get { return m_fileName; }
        }

        // The data that SetDataSource was given, as a DataSet.
        internal DataSet Data
        {
            get { return m_data; }
        }

        public void Load(string filename)
        {
            if (!File.Exists(filename))
                throw new FileNotFoundException("Report file not found.", filename);
            m_fileName = filename;
        }

        // Takes a DataSet, a DataTable, or a list of objects (one row per object, one column per property).
        public void SetDataSource(object dataSet)
        {
            m_data = ToDataSet(dataSet);
        }

        public void PrintToPrinter(int nCopies, bool collated, int startPageN, int endPageN)
        {
            PlainTablePrinter printer = new PlainTablePrinter(Path.GetFileNameWithoutExtension(m_fileName), m_data);
            printer.Print(m_printOptions.PrinterName, nCopies, collated, startPageN, endPageN);
        }

        // Lets go of the loaded report and its data.
        public void Close()
        {
            m_fileName = null;
            m_data = null;
        }

        public void Dispose()
        {
            m_data = null;
        }

        private static DataSet ToDataSet(object source)
        {
            if (source == null)
                return null;
            if (source is DataSet)
                return (DataSet)source;
            DataSet ds = new DataSet();
            if (source is DataTable)
            {
                ds.Tables.Add(((DataTable)source).Copy());
                return ds;
            }
            if (source is IEnumerable)
            {
                DataTable t = new DataTable("Table");
                foreach (object item in (IEnumerable)source)
                {
                    System.ComponentModel.PropertyDescriptorCollection props = System.ComponentModel.TypeDescriptor.GetProperties(item);
                    if (t.Columns.Count == 0)
                        foreach (System.ComponentModel.PropertyDescriptor p in props)
                            t.Columns.Add(p.Name, typeof(object));
                    DataRow row = t.NewRow();
                    foreach (System.ComponentModel.PropertyDescriptor p in props)
                        if (t.Columns.Contains(p.Name))
                            row[p.Name] = p.GetValue(item) ?? DBNull.Value;
                    t.Rows.Add(row);
                }
                ds.Tables.Add(t);
                return ds;
            }
            throw new ArgumentException("Unsupported data source: " + source.GetType().FullName);
        }
    }
}
