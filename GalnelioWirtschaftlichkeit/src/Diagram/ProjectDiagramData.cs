/*
 * Abstract base for project diagrams: holds the Project plus the year range and step, and turns an
 * x index into a year offset for the derived classes. XCount gives the number of x positions,
 * GetYear maps each index to an offset, and GetXTitle turns that offset into a calendar-year label
 * from the project's installation year. The derived classes provide the titles, counts and values
 * through the abstract members and read Project and GetYear for them. Project, YearBegin, YearEnd
 * and YearStep must be set before the data is read.
 */
using System.Text;
using Galnelio.Helper;

namespace Galnelio.Wirtschaftlichkeit.Diagram
{
    public abstract class ProjectDiagramData : IDiagramData
    {
        #region private Felder
        private Data.Project project;
        /// <summary>
        /// begin, end and step give the year-offset range and its spacing; they are set only
        /// through the YearBegin, YearEnd and YearStep properties.
        /// </summary>
        private int begin;
        private int end;
        private int step;
        #endregion //private Felder

        #region abstrakte Eigenschaften
        public abstract string Title
        {
            get;
        }

        public abstract string TitleXAxis
        {
            get;
        }

        public abstract string TitleYAxis
        {
            get;
        }

        public abstract int LineCount
        {
            get;
        }

        public abstract int BlockCount
        {
            get;
        }

        public abstract int LineCountZweiteSkala
        {
            get;
        }

        public abstract bool BloeckeNebeneinanderZeichnen
        {
            get;
        }
        #endregion //abstrakte Eigenschaften

        #region abstrakte Methoden
        public abstract decimal GetBlockData(int block, int xValue);

        public abstract string GetBlockTitle(int block);

        public abstract decimal GetLineData(int line, int xValue);

        public abstract string GetLineTitle(int line);

        public abstract decimal GetLineDataZweiteSkala(int line, int xValue);

        public abstract string GetLineTitleZweiteSkala(int line);
        #endregion //abstrakte Methoden

        #region Eigenschaften
        public Data.Project Project
        {
            get { return project; }
            set { project = value; }
        }

        public int YearBegin
        {
            get { return begin; }
            set { begin = value; }
        }

        public int YearEnd
        {
            get { return end; }
            set { end = value; }
        }

        public int YearStep
        {
            get { return step; }
            set { step = value; }
        }
        #endregion //Eigenschaften

        #region Konstruktor
        public ProjectDiagramData()
        {
            StringTable.AddPropsTo(this);
        }
        #endregion //Konstruktor

        #region gemeinsame Daten in den abgeleiteten Diagrammdaten
        /// <summary>
        /// Base text, plus two more strings when the installation year and month lie after the
        /// cutoff checked below; Project and its Installation must not be null here.
        /// </summary>
        public virtual string Info
        {
            get
            {
                string result = (string)StringTable.GetString(13524);
                if ((Project.Installation.Year > 2014) ||
                    ((Project.Installation.Year == 2014) &&
                     (Project.Installation.Month > 7)))
                {
                    result += StringTable.GetString(1934);
                    result += (string)StringTable.GetString(13554);
                }
                return result;
            }
        }

        /// <summary>
        /// Counts the positions from begin to end inclusive, e.g. begin 0, end 20, step 1 gives (20
        /// - 0 + 1) / 1 = 21; a zero step gives no positions instead of a division by zero.
        /// </summary>
        public int XCount
        {
            get
            {
                if (step == 0)
                    return 0;
                else
                    return (end - begin + step) / step;
            }
        }

        /// <summary>
        /// Linear map from index to offset, e.g. step 2, begin 1: index 3 gives 3 * 2 + 1 = 7.
        /// </summary>
        protected int GetYear(int xValue)
        {
            return xValue * step + begin;
        }

        /// <summary>
        /// Offsets count from 1, so offset 1 is labelled with the installation year itself and
        /// offset n with that year plus n - 1.
        /// </summary>
        public string GetXTitle(int xValue)
        {
            int year = GetYear(xValue);
            // Offset 0 and a missing project or installation get an empty label rather than a
            // year.
            if ((year != 0) && (project != null) && (project.Installation != null))
            {
                int yearMax = project.Installation.Year + year - 1;
                return yearMax.ToString();
            }
            else
                return "";
        }
        #endregion //gemeinsame Daten in den abgeleiteten Diagrammdaten
    }
}
