namespace Galnelio.Practices
{
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// Basisformular mit den Schaltflächen Speichern, Übernehmen und Abbrechen; Speichern und Abbrechen
    /// schließen den Dialog mit OK und Cancel. Auf Wunsch merkt es sich
    /// Position und Größe je Formularname und stellt sie beim nächsten Öffnen wieder her.
    /// </summary>
    public class FrmBase : Form
    {
        #region Felder

        private static readonly Dictionary<string, Rectangle> s_GemerkteBereiche = new Dictionary<string, Rectangle>();

        protected Button BtnSpeichern;

        protected Button BtnUebernehmen;

        protected Button BtnAbbrechen;

        #endregion

        public FrmBase()
        {
            this.BtnSpeichern = new Button { Name = "BtnSpeichern", Text = "Speichern", DialogResult = DialogResult.OK };
            this.BtnUebernehmen = new Button { Name = "BtnUebernehmen", Text = "Übernehmen" };
            this.BtnAbbrechen = new Button { Name = "BtnAbbrechen", Text = "Abbrechen", DialogResult = DialogResult.Cancel };
            this.Controls.AddRange(new Control[] { this.BtnSpeichern, this.BtnUebernehmen, this.BtnAbbrechen });

            // Mono sets a button's text 4 px inside its padding and leaves out a line that doesn't fit there whole:
            // as in Galnelio.Controls.Button, 2 px of that come back above and below, so the 20 px buttons show theirs.
            foreach (Control knopf in this.Controls)
            {
                knopf.Padding = new Padding(0, -2, 0, -2);
            }
        }

        #region Eigenschaften

        /// <summary>
        /// Soll die Position des Formulars beim nächsten Öffnen wiederhergestellt werden?
        /// </summary>
        public bool RememberPosition { get; set; }

        /// <summary>
        /// Soll die Größe des Formulars beim nächsten Öffnen wiederhergestellt werden?
        /// </summary>
        public bool RememberSize { get; set; }

        #endregion

        #region Methoden

        protected override void OnLoad(EventArgs e)
        {
            Rectangle bereich;
            if (s_GemerkteBereiche.TryGetValue(this.Name, out bereich))
            {
                if (this.RememberPosition)
                {
                    this.StartPosition = FormStartPosition.Manual;
                    this.Location = bereich.Location;
                }

                if (this.RememberSize)
                {
                    this.Size = bereich.Size;
                }
            }

            base.OnLoad(e);
        }

        protected override void OnFormClosed(FormClosedEventArgs e)
        {
            if (this.RememberPosition || this.RememberSize)
            {
                s_GemerkteBereiche[this.Name] = this.WindowState == FormWindowState.Normal ? this.Bounds : this.RestoreBounds;
            }

            base.OnFormClosed(e);
        }

        #endregion
    }
}
