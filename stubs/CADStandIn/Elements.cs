// Stands for the CAD system's graphic elements: line strings, arcs and chains of them (paths), shapes, ellipses and texts.
namespace CADStandIn
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.Linq;
    using MicroStationDGN;

    /// <summary>
    /// An element's line in the design file: its kind, its geometry, then its attributes, e.g.
    /// "line 0,0 10,0 level=Road color=3 style=ByLevel weight=1 group=2". Points are x,y or x,y,z.
    /// </summary>
    public abstract class Graphic : Element
    {
        internal static readonly string[] FillNames = { "active", "none", "filled" };
        public int Color { get; set; }
        public Level Level { get; set; }
        public LineStyle LineStyle { get; set; }
        public int LineWeight { get; set; }
        public int GraphicGroup { get; set; }
        public MsdFillMode FillMode { get; set; }
        public int FillColor { get; set; }
        public double Transparency { get; set; }
        public virtual bool IsChainableElement => false;
        public long ID64 { get; internal set; }

        protected abstract string Geometry { get; }
        protected virtual string Fill => "";

        internal virtual string ToText() =>
            $"{GetType().Name.ToLowerInvariant()} {Geometry}".TrimEnd()
            + (Level == null ? "" : " level=" + Design.Quote(Level.Name))
            + " color=" + Color
            + (LineStyle is StyleEntry style ? " style=" + Design.Quote(style.Name) : "")
            + " weight=" + (LineWeight == Host.ByLevelWeight ? "ByLevel" : LineWeight.ToString())
            + " group=" + GraphicGroup + Fill;

        internal static string Text(Point3d p) => $"{Design.Number(p.X)},{Design.Number(p.Y)},{Design.Number(p.Z)}";
        internal static string Text(IEnumerable<Point3d> points) => string.Join(" ", points.Select(Text));
    }

    /// <summary>
    /// A chainable element: a path with a length and points along it.
    /// </summary>
    public abstract class Chainable : Graphic, ChainableElement
    {
        public override bool IsChainableElement => true;
        public abstract double Length { get; }
        public abstract Point3d PointAtDistance(double Distance);
    }

    /// <summary>
    /// A line string: "line P P ...".
    /// </summary>
    public class Line : Chainable, LineElement, VertexList
    {
        private readonly List<Point3d> points;
        public Line(IEnumerable vertices) { points = vertices.Cast<Point3d>().ToList(); }

        public VertexList AsVertexList => this;
        public Array GetVertices() => points.ToArray();
        public void InsertVertex(int Index, ref Point3d Vertex) => points.Insert(Index, Vertex);

        public override double Length => Enumerable.Range(1, points.Count - 1).Sum(i => Distance(points[i - 1], points[i]));

        public override Point3d PointAtDistance(double Distance)
        {
            for (int i = 1; i < points.Count; i++)
            {
                Point3d a = points[i - 1], b = points[i];
                double step = Line.Distance(a, b);
                if (Distance <= step && step > 0)
                {
                    double f = Math.Max(Distance, 0) / step;
                    return new Point3d { X = a.X + f * (b.X - a.X), Y = a.Y + f * (b.Y - a.Y), Z = a.Z + f * (b.Z - a.Z) };
                }
                Distance -= step;
            }
            return points[points.Count - 1];
        }

        protected override string Geometry => Text(points);

        private static double Distance(Point3d a, Point3d b) =>
            Math.Sqrt((b.X - a.X) * (b.X - a.X) + (b.Y - a.Y) * (b.Y - a.Y) + (b.Z - a.Z) * (b.Z - a.Z));
    }

    /// <summary>
    /// A circular arc: "arc CENTRE RADIUS START SWEEP", angles in degrees, counter-clockwise.
    /// </summary>
    public class Arc : Chainable
    {
        private readonly Point3d centre;
        private readonly double radius, start, sweep;
        public Arc(Point3d centre, double radius, double start, double sweep) { this.centre = centre; this.radius = radius; this.start = start; this.sweep = sweep; }

        public override double Length => radius * Math.Abs(sweep) * Math.PI / 180;

        public override Point3d PointAtDistance(double Distance)
        {
            double f = Length > 0 ? Math.Min(Math.Max(Distance / Length, 0), 1) : 0;
            double angle = (start + f * sweep) * Math.PI / 180;
            return new Point3d { X = centre.X + radius * Math.Cos(angle), Y = centre.Y + radius * Math.Sin(angle), Z = centre.Z };
        }

        protected override string Geometry => $"{Text(centre)} {Design.Number(radius)} {Design.Number(start)} {Design.Number(sweep)}";
    }

    /// <summary>
    /// A complex string: "chain" with its attributes, then one line or arc a line, then "end".
    /// </summary>
    public class Chain : Chainable
    {
        internal readonly List<Chainable> Parts = new List<Chainable>();

        public override double Length => Parts.Sum(p => p.Length);

        public override Point3d PointAtDistance(double Distance)
        {
            foreach (Chainable part in Parts)
            {
                if (Distance <= part.Length)
                    return part.PointAtDistance(Distance);
                Distance -= part.Length;
            }
            return Parts.Last().PointAtDistance(Parts.Last().Length);
        }

        protected override string Geometry => "";
        internal override string ToText() => base.ToText() + "\n" + string.Join("\n", Parts.Select(p => p.ToText())) + "\nend";
    }

    /// <summary>
    /// A closed shape: "shape P P ... fill=filled fillcolor=N transparency=T".
    /// </summary>
    public class Shape : Graphic, ShapeElement
    {
        private readonly List<Point3d> points;
        public Shape(IEnumerable vertices) { points = vertices.Cast<Point3d>().ToList(); }
        protected override string Geometry => Text(points);
        protected override string Fill => $" fill={FillNames[(int)FillMode + 1]} fillcolor={FillColor} transparency={Design.Number(Transparency)}";
    }

    /// <summary>
    /// An ellipse or circle: "ellipse CENTRE PRIMARY SECONDARY fill=none|filled|active".
    /// </summary>
    public class Ellipse : Graphic, EllipseElement
    {
        private readonly Point3d origin;
        private readonly double primary, secondary;
        public Ellipse(Point3d origin, double primary, double secondary) { this.origin = origin; this.primary = primary; this.secondary = secondary; }
        protected override string Geometry => $"{Text(origin)} {Design.Number(primary)} {Design.Number(secondary)}";
        protected override string Fill => $" fill={FillNames[(int)FillMode + 1]}";
    }

    /// <summary>
    /// A text: "text ORIGIN "CONTENT"".
    /// </summary>
    public class Text : Graphic, TextElement
    {
        private readonly Point3d origin;
        private readonly string content;
        public Text(Point3d origin, string content) { this.origin = origin; this.content = content; }
        protected override string Geometry => $"{Text(origin)} \"{content}\"";
    }
}
