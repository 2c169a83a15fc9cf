// Stands in for the chart control's elements (areas, axes, series, points, titles, legends).
using System.Collections.ObjectModel;
using System.Drawing;

namespace System.Windows.Forms.DataVisualization.Charting
{
    /// <summary>
    /// Imitates a few of the chart control's element classes, adding internal helpers that work out
    /// an axis's drawn range, step, tick values and labels; title lists repaint their owning
    /// control after each change when an owner is set.
    /// </summary>
    public enum IntervalAutoMode { FixedCount, VariableCount }
    public enum SeriesChartType { Line }
    public enum ChartDashStyle { NotSet, DashDotDot, Solid }
    public enum BorderSkinStyle { None, Emboss }
    public enum GradientStyle { None, TopBottom }
    public enum LabelMarkStyle { None }
    [Flags] public enum GridTickTypes { None = 0, All = 3 }
    public enum TextOrientation { Auto, Horizontal, Rotated270 }
    public enum Docking { Top, Right, Bottom, Left }

    /// <summary>A list that repaints its chart when it changes.</summary>
    public class ElementCollection<T> : Collection<T>
    {
        internal Control Owner;
        protected override void InsertItem(int index, T item) { base.InsertItem(index, item); Owner?.Invalidate(); }
        protected override void SetItem(int index, T item) { base.SetItem(index, item); Owner?.Invalidate(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); Owner?.Invalidate(); }
        protected override void ClearItems() { base.ClearItems(); Owner?.Invalidate(); }
    }

    public class ChartArea
    {
        public string Name { get; set; }
        public Axis AxisX { get; } = new Axis();
        public Axis AxisY { get; } = new Axis();
    }

    public class Axis
    {
        public double Minimum { get; set; } = double.NaN;
        public double Maximum { get; set; } = double.NaN;
        public double Interval { get; set; }
        public IntervalAutoMode IntervalAutoMode { get; set; }
        public Grid MajorGrid { get; } = new Grid();
        public CustomLabelsCollection CustomLabels { get; } = new CustomLabelsCollection();
        public string Title { get; set; } = "";
        public Font TitleFont { get; set; }
        public Color TitleForeColor { get; set; } = Color.Black;
        public TextOrientation TextOrientation { get; set; }

        internal double Min, Max, Step;

        // Fixes the drawn range and interval: the set values, else the data's, rounded to the interval.
        internal void Resolve(double dataMin, double dataMax, float lengthPx)
        {
            double lo = double.IsNaN(Minimum) ? Math.Min(0, double.IsInfinity(dataMin) ? 0 : dataMin) : Minimum;
            double hi = double.IsNaN(Maximum) ? Math.Max(0, double.IsInfinity(dataMax) ? 0 : dataMax) : Maximum;
            if (hi <= lo) hi = lo + 1;
            Step = Interval > 0 ? Interval : Nice((hi - lo) / Math.Max(2, IntervalAutoMode == IntervalAutoMode.VariableCount ? lengthPx / 70 : 5));
            if (double.IsNaN(Minimum)) lo = Math.Floor(lo / Step) * Step;
            if (double.IsNaN(Maximum)) hi = Math.Ceiling(hi / Step) * Step;
            Min = lo; Max = hi > lo ? hi : lo + Step;
        }

        static double Nice(double x)
        {
            double p = Math.Pow(10, Math.Floor(Math.Log10(x))), f = x / p;
            return (f <= 1 ? 1 : f <= 2 ? 2 : f <= 5 ? 5 : 10) * p;
        }

        // The values where interval labels and grid lines go.
        internal Collections.Generic.IEnumerable<double> Ticks()
        {
            double eps = Step * 1e-9;
            for (double v = Math.Ceiling((Min - eps) / Step) * Step; v <= Max + eps; v += Step) yield return Math.Round(v, 10);
        }

        // The labels to draw: the custom ones within the range, else one per interval.
        internal Collections.Generic.IEnumerable<CustomLabel> Labels()
        {
            if (CustomLabels.Count == 0)
            {
                foreach (double v in Ticks()) yield return new CustomLabel(v, v, v.ToString(), GridTickTypes.None);
                yield break;
            }
            foreach (CustomLabel l in CustomLabels)
                if (l.Center >= Math.Min(Min, Max) - 1e-9 && l.Center <= Math.Max(Min, Max) + 1e-9) yield return l;
        }
    }

    public class Grid
    {
        public ChartDashStyle LineDashStyle { get; set; } = ChartDashStyle.Solid;
    }

    public class CustomLabel
    {
        internal readonly double Center;
        internal readonly string Text;
        internal readonly GridTickTypes GridTicks;
        public Color ForeColor { get; set; } = Color.Black;
        internal CustomLabel(double from, double to, string text, GridTickTypes gridTicks) { Center = (from + to) / 2; Text = text; GridTicks = gridTicks; }
    }

    public class CustomLabelsCollection : Collection<CustomLabel>
    {
        /// <summary>
        /// rowIndex and markStyle are ignored here, and the label keeps only the midpoint of its
        /// range, unlike the real collection, whose label stores both positions and its row.
        /// </summary>
        public CustomLabel Add(double fromPosition, double toPosition, string text, int rowIndex, LabelMarkStyle markStyle, GridTickTypes gridTick)
        {
            var l = new CustomLabel(fromPosition, toPosition, text, gridTick);
            Add(l);
            return l;
        }
    }

    public class Series
    {
        public Series() : this("") { }
        public Series(string name) { Name = name; }
        public string Name { get; set; }
        /// <summary>
        /// This defaults to Line, the only member of this stub's enum, whereas the real Series
        /// defaults to Column.
        /// </summary>
        public SeriesChartType ChartType { get; set; }
        public int BorderWidth { get; set; } = 1;
        public ChartDashStyle BorderDashStyle { get; set; } = ChartDashStyle.Solid;
        public Color Color { get; set; }
        public Collection<DataPoint> Points { get; } = new Collection<DataPoint>();
    }

    public class DataPoint
    {
        internal double X, Y;
        public string ToolTip { get; set; }
        public void SetValueXY(double xValue, double yValue) { X = xValue; Y = yValue; }
    }

    public class Legend
    {
        public string Name { get; set; }
        public Docking Docking { get; set; } = Docking.Right;
    }

    public class Title
    {
        public string Text { get; set; } = "";
        public Font Font { get; set; }
    }

    public class TitleCollection : ElementCollection<Title>
    {
        public Title Add(string text)
        {
            var t = new Title { Text = text };
            Add(t);
            return t;
        }
    }

    public class BorderSkin
    {
        public BorderSkinStyle SkinStyle { get; set; }
    }
}
