// Stands in for the chart control: draws its line series, axes, titles and legend, and prints them.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.Linq;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public class Chart : Control, ISupportInitialize
    {
        static readonly Color[] Palette = { Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.Firebrick, Color.MediumPurple };
        readonly ToolTip tip = new ToolTip();
        List<KeyValuePair<PointF, string>> tips = new List<KeyValuePair<PointF, string>>();
        string shownTip;
        PrintingManager printing;

        public Chart()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
            BackColor = Color.White;
            ChartAreas.Owner = Series.Owner = Legends.Owner = Titles.Owner = this;
        }

        public ElementCollection<ChartArea> ChartAreas { get; } = new ElementCollection<ChartArea>();
        public ElementCollection<Series> Series { get; } = new ElementCollection<Series>();
        public ElementCollection<Legend> Legends { get; } = new ElementCollection<Legend>();
        public TitleCollection Titles { get; } = new TitleCollection();
        public BorderSkin BorderSkin { get; } = new BorderSkin();
        public GradientStyle BackGradientStyle { get; set; }
        public PrintingManager Printing => printing ?? (printing = new PrintingManager(this));

        public void BeginInit() { }
        public void EndInit() { Invalidate(); }

        protected override void OnPaint(PaintEventArgs e)
        {
            var found = new List<KeyValuePair<PointF, string>>();
            Render(e.Graphics, ClientRectangle, found);
            tips = found;
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            string text = tips.Where(t => Math.Abs(t.Key.X - e.X) <= 5 && Math.Abs(t.Key.Y - e.Y) <= 5).Select(t => t.Value).FirstOrDefault();
            if (text == shownTip) return;
            shownTip = text;
            if (text == null) tip.Hide(this); else tip.Show(text, this, e.X + 12, e.Y + 12);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) { tip.Dispose(); printing?.PrintDocument.Dispose(); }
            base.Dispose(disposing);
        }

        // Draws the whole chart into r; tips (when given) collects each point's place and tooltip.
        internal void Render(Graphics g, Rectangle r, List<KeyValuePair<PointF, string>> tips)
        {
            if (r.Width < 20 || r.Height < 20) return;
            g.SmoothingMode = SmoothingMode.AntiAlias;
            // Only TopBottom gets a gradient here, and it always fades to white; the library also
            // has the other gradient styles and fades to BackSecondaryColor.
            using (Brush b = BackGradientStyle == GradientStyle.TopBottom ? new LinearGradientBrush(r, BackColor, Color.White, 90f) : (Brush)new SolidBrush(BackColor))
                g.FillRectangle(b, r);
            // Only the Emboss skin draws a frame here; the library also draws a frame for the
            // other BorderSkinStyle values that are not None.
            if (BorderSkin.SkinStyle == BorderSkinStyle.Emboss)
            {
                ControlPaint.DrawBorder3D(g, r, Border3DStyle.Raised);
                r.Inflate(-4, -4);
            }
            RectangleF rf = r;
            rf.Inflate(-6, -6);
            foreach (Title t in Titles)
            {
                Font f = t.Font ?? Font;
                SizeF s = g.MeasureString(t.Text, f);
                DrawText(g, t.Text, f, ForeColor, new PointF(rf.X + rf.Width / 2, rf.Y + s.Height / 2), 0);
                rf.Y += s.Height + 4; rf.Height -= s.Height + 4;
            }
            // Only the first legend and, in the next step, only the first chart area are drawn,
            // whereas the library lays out every legend and every chart area.
            if (Legends.Count > 0 && Series.Count > 0) rf = DrawLegend(g, rf, Legends[0].Docking);
            if (ChartAreas.Count > 0) DrawArea(g, ChartAreas[0], rf, tips);
        }

        Color ColorOf(Series s) => s.Color.IsEmpty ? Palette[Series.IndexOf(s) % Palette.Length] : s.Color;

        /// <summary>
        /// Every style other than DashDotDot gives a solid pen here, whereas the library also draws
        /// Dash, Dot and DashDot lines broken.
        /// </summary>
        static Pen MakePen(Color c, float width, ChartDashStyle style) =>
            new Pen(c, width) { DashStyle = style == ChartDashStyle.DashDotDot ? DashStyle.DashDotDot : DashStyle.Solid };

        static void DrawText(Graphics g, string s, Font f, Color c, PointF center, float angle)
        {
            GraphicsState st = g.Save();
            g.TranslateTransform(center.X, center.Y);
            g.RotateTransform(angle);
            SizeF sz = g.MeasureString(s, f);
            using (var b = new SolidBrush(c)) g.DrawString(s, f, b, -sz.Width / 2, -sz.Height / 2);
            g.Restore(st);
        }

        // Draws one entry per series (a line sample and the name) on the docked side; returns what is left.
        RectangleF DrawLegend(Graphics g, RectangleF rf, Docking dock)
        {
            const float sample = 24, gap = 6;
            SizeF[] sizes = Series.Select(s => g.MeasureString(s.Name, Font)).ToArray();
            float rowH = sizes.Max(s => s.Height), itemW = sizes.Max(s => s.Width) + sample + gap * 2;
            bool across = dock == Docking.Top || dock == Docking.Bottom;
            float w = across ? itemW * sizes.Length : itemW, h = across ? rowH : rowH * sizes.Length;
            float x = across ? rf.X + (rf.Width - w) / 2 : dock == Docking.Left ? rf.X : rf.Right - w;
            float y = !across ? rf.Y + (rf.Height - h) / 2 : dock == Docking.Top ? rf.Y : rf.Bottom - h;
            for (int i = 0; i < sizes.Length; i++)
            {
                float ix = across ? x + i * itemW : x, iy = (across ? y : y + i * rowH) + rowH / 2;
                Series s = Series[i];
                using (Pen p = MakePen(ColorOf(s), s.BorderWidth, s.BorderDashStyle)) g.DrawLine(p, ix + gap, iy, ix + gap + sample, iy);
                // Drawn about a translated origin: on a printed page Mono does not scale a text's own position.
                DrawText(g, s.Name, Font, ForeColor, new PointF(ix + gap + sample + 3 + sizes[i].Width / 2, iy), 0);
            }
            if (across) { rf.Height -= h + 4; if (dock == Docking.Top) rf.Y += h + 4; }
            else { rf.Width -= w + 4; if (dock == Docking.Left) rf.X += w + 4; }
            return rf;
        }

        void DrawArea(Graphics g, ChartArea a, RectangleF rf, List<KeyValuePair<PointF, string>> tips)
        {
            Axis ax = a.AxisX, ay = a.AxisY;
            DataPoint[] all = Series.SelectMany(s => s.Points).ToArray();
            ax.Resolve(all.Length > 0 ? all.Min(p => p.X) : 0, all.Length > 0 ? all.Max(p => p.X) : 0, rf.Width);
            ay.Resolve(all.Length > 0 ? all.Min(p => p.Y) : 0, all.Length > 0 ? all.Max(p => p.Y) : 0, rf.Height);
            Font fx = ax.TitleFont ?? Font, fy = ay.TitleFont ?? Font;
            CustomLabel[] lx = ax.Labels().ToArray(), ly = ay.Labels().ToArray();
            float lineH = Font.GetHeight(g), tick = 5;
            float yLabelW = ly.Select(l => g.MeasureString(l.Text, Font).Width).DefaultIfEmpty(0).Max();
            SizeF tx = string.IsNullOrEmpty(ax.Title) ? SizeF.Empty : g.MeasureString(ax.Title, fx);
            SizeF ty = string.IsNullOrEmpty(ay.Title) ? SizeF.Empty : g.MeasureString(ay.Title, fy);
            float tyW = ay.TextOrientation == TextOrientation.Horizontal ? ty.Width : ty.Height;
            float lastW = lx.Length > 0 ? g.MeasureString(lx[lx.Length - 1].Text, Font).Width : 0;
            var plot = RectangleF.FromLTRB(rf.X + tyW + yLabelW + tick + 6, rf.Y + lineH / 2 + 2, rf.Right - lastW / 2 - 4, rf.Bottom - tx.Height - lineH - tick - 4);
            if (plot.Width < 10 || plot.Height < 10) return;
            Func<double, float> px = v => plot.X + (float)((v - ax.Min) / (ax.Max - ax.Min)) * plot.Width;
            Func<double, float> py = v => plot.Bottom - (float)((v - ay.Min) / (ay.Max - ay.Min)) * plot.Height;

            using (Pen p = MakePen(Color.Gray, 1, ax.MajorGrid.LineDashStyle))
                if (ax.MajorGrid.LineDashStyle != ChartDashStyle.NotSet)
                    foreach (double v in ax.Ticks().Concat(lx.Where(l => l.GridTicks != 0).Select(l => l.Center))) g.DrawLine(p, px(v), plot.Top, px(v), plot.Bottom);
            using (Pen p = MakePen(Color.Gray, 1, ay.MajorGrid.LineDashStyle))
                if (ay.MajorGrid.LineDashStyle != ChartDashStyle.NotSet)
                    foreach (double v in ay.Ticks().Concat(ly.Where(l => l.GridTicks != 0).Select(l => l.Center))) g.DrawLine(p, plot.Left, py(v), plot.Right, py(v));
            g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom);
            g.DrawLine(Pens.Black, plot.Left, plot.Bottom, plot.Right, plot.Bottom);
            foreach (CustomLabel l in lx)
            {
                g.DrawLine(Pens.Black, px(l.Center), plot.Bottom, px(l.Center), plot.Bottom + tick);
                DrawText(g, l.Text, Font, l.ForeColor, new PointF(px(l.Center), plot.Bottom + tick + lineH / 2 + 1), 0);
            }
            foreach (CustomLabel l in ly)
            {
                g.DrawLine(Pens.Black, plot.Left - tick, py(l.Center), plot.Left, py(l.Center));
                float w = g.MeasureString(l.Text, Font).Width;
                DrawText(g, l.Text, Font, l.ForeColor, new PointF(plot.Left - tick - 2 - w / 2, py(l.Center)), 0);
            }
            if (tx.Width > 0) DrawText(g, ax.Title, fx, ax.TitleForeColor, new PointF(plot.X + plot.Width / 2, rf.Bottom - tx.Height / 2), 0);
            if (ty.Width > 0) DrawText(g, ay.Title, fy, ay.TitleForeColor, new PointF(rf.X + tyW / 2, plot.Y + plot.Height / 2), ay.TextOrientation == TextOrientation.Horizontal ? 0 : -90);

            GraphicsState st = g.Save();
            g.SetClip(plot);
            foreach (Series s in Series)
            {
                PointF[] pts = s.Points.Select(d => new PointF(px(d.X), py(d.Y))).ToArray();
                if (pts.Length > 1)
                    using (Pen p = MakePen(ColorOf(s), s.BorderWidth, s.BorderDashStyle)) g.DrawLines(p, pts);
                if (tips != null)
                    for (int i = 0; i < pts.Length; i++)
                        if (!string.IsNullOrEmpty(s.Points[i].ToolTip)) tips.Add(new KeyValuePair<PointF, string>(pts[i], s.Points[i].ToolTip));
            }
            g.Restore(st);
        }
    }

    /// <summary>Prints the chart, scaled to the page's margins.</summary>
    public class PrintingManager
    {
        readonly Chart chart;

        internal PrintingManager(Chart chart)
        {
            this.chart = chart;
            PrintDocument.PrintPage += (s, e) =>
            {
                Size size = chart.Width > 20 && chart.Height > 20 ? chart.Size : new Size(800, 500);
                Rectangle m = e.MarginBounds;
                float k = Math.Min(m.Width / (float)size.Width, m.Height / (float)size.Height);
                // Drawn as on the screen, at three times its resolution, then scaled to the page.
                using (var image = new Bitmap(size.Width * 3, size.Height * 3))
                {
                    using (Graphics g = Graphics.FromImage(image))
                    {
                        g.ScaleTransform(3, 3);
                        chart.Render(g, new Rectangle(Point.Empty, size), null);
                    }
                    e.Graphics.DrawImage(image, m.X, m.Y, size.Width * k, size.Height * k);
                }
            };
        }

        public PrintDocument PrintDocument { get; } = new PrintDocument();

        public void Print(bool showPrintDialog)
        {
            if (showPrintDialog)
                using (var d = new PrintDialog { Document = PrintDocument })
                    if (d.ShowDialog(chart.FindForm()) != DialogResult.OK) return;
            PrintDocument.Print();
        }
    }
}
