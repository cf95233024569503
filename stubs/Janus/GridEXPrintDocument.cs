// Stand-in for the commercial Janus GridEXPrintDocument (namespace Janus.Windows.GridEX): a
// System.Drawing.Printing.PrintDocument that prints the visible columns and rows of its GridEX
// (header row, then the rows, page after page) with PageHeaderCenter and PageFooterCenter.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;

namespace Janus.Windows.GridEX
{
    public class GridEXPrintDocument : PrintDocument
    {
        private int prossimaRiga;

        public GridEX GridEX { get; set; }
        public string PageHeaderCenter { get; set; }
        public string PageFooterCenter { get; set; }
        /// <summary>
        /// PrintCellBackground, CardColumnsPerPage and ExpandFarColumn are only stored in this
        /// stub: OnPrintPage reads none of them, so cell backgrounds are never filled, where Janus
        /// honours these settings when printing.
        /// </summary>
        public bool PrintCellBackground { get; set; }
        public int CardColumnsPerPage { get; set; }
        public bool ExpandFarColumn { get; set; }
        public FitColumnsMode FitColumns { get; set; }

        protected override void OnBeginPrint(PrintEventArgs e)
        {
            prossimaRiga = 0;
            base.OnBeginPrint(e);
        }

        protected override void OnPrintPage(PrintPageEventArgs e)
        {
            base.OnPrintPage(e);
            Graphics g = e.Graphics;
            Rectangle m = e.MarginBounds;
            using (Font font = new Font(FontFamily.GenericSansSerif, 8f))
            using (Font grassetto = new Font(FontFamily.GenericSansSerif, 8f, FontStyle.Bold))
            using (StringFormat centro = new StringFormat())
            {
                centro.Alignment = StringAlignment.Center;
                float h = font.GetHeight(g) + 4;
                float y = m.Top;
                if (!string.IsNullOrEmpty(PageHeaderCenter))
                {
                    g.DrawString(PageHeaderCenter, grassetto, Brushes.Black, new RectangleF(m.Left, y, m.Width, h), centro);
                    y += 2 * h;
                }
                if (!string.IsNullOrEmpty(PageFooterCenter))
                    g.DrawString(PageFooterCenter, font, Brushes.Black, new RectangleF(m.Left, m.Bottom - h, m.Width, h), centro);
                float fondo = m.Bottom - 2 * h;

                if (GridEX == null) { e.HasMorePages = false; return; }
                IList<GridEXColumn> colonne = GridEX.ColonneMostrate;
                IList<GridEXRow> righe = GridEX.RigheVisibili;
                // Le larghezze delle colonne vengono ridotte in proporzione alla pagina.
                float totale = 0;
                foreach (GridEXColumn c in colonne) totale += Math.Max(1, c.Width);
                float[] larghezze = new float[colonne.Count];
                // Columns are always scaled to the full margin width here, whatever FitColumns
                // says, whereas Janus fits or leaves columns according to that setting.
                for (int i = 0; i < colonne.Count; i++) larghezze[i] = m.Width * Math.Max(1, colonne[i].Width) / Math.Max(1f, totale);

                float x = m.Left;
                for (int i = 0; i < colonne.Count; i++)
                {
                    RectangleF r = new RectangleF(x, y, larghezze[i], h);
                    g.DrawString(colonne[i].Caption ?? colonne[i].Key, grassetto, Brushes.Black, r, centro);
                    g.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height);
                    x += larghezze[i];
                }
                y += h;

                int prima = prossimaRiga;
                while (prossimaRiga < righe.Count && y + h <= fondo)
                {
                    x = m.Left;
                    for (int i = 0; i < colonne.Count; i++)
                    {
                        RectangleF r = new RectangleF(x, y, larghezze[i], h);
                        using (StringFormat sf = new StringFormat(StringFormatFlags.NoWrap))
                        {
                            sf.Trimming = StringTrimming.EllipsisCharacter;
                            if (colonne[i].TextAlignment == TextAlignment.Far) sf.Alignment = StringAlignment.Far;
                            else if (colonne[i].TextAlignment == TextAlignment.Center) sf.Alignment = StringAlignment.Center;
                            string testo = GridEX.Testo(righe[prossimaRiga], GridEX.RootTable.Columns.IndexOf(colonne[i]));
                            g.DrawString(testo, font, Brushes.Black, r, sf);
                        }
                        g.DrawRectangle(Pens.Gray, r.X, r.Y, r.Width, r.Height);
                        x += larghezze[i];
                    }
                    y += h;
                    prossimaRiga++;
                }
                // Una pagina che non contiene nemmeno una riga chiude la stampa.
                e.HasMorePages = prossimaRiga < righe.Count && prossimaRiga > prima;
            }
        }
    }
}
