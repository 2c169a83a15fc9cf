// Stands for the running CAD system: the connector that GetObject attaches to, its application and command state.
namespace CADStandIn
{
    using System;
    using System.IO;
    using System.Runtime.InteropServices;
    using MicroStationDGN;

    [ProgId("MicroStationDGN.ApplicationObjectConnector")]
    public class ApplicationObjectConnector
    {
        public Application Application => Host.Running;
    }

    /// <summary>
    /// The one running application. Its active design file is the file that CAD_DESIGN_FILE names.
    /// </summary>
    public class Host : Application
    {
        public static readonly Host Running = new Host();
        public const int ByLevelWeight = -1;
        private Design design;
        private readonly Commands commands = new Commands();

        public DesignFile ActiveDesignFile => Active;
        public ModelReference ActiveModelReference => Active;
        public LineStyle ByLevelLineStyle => Active.LineStyles["ByLevel"];
        public int ByLevelLineWeight => ByLevelWeight;
        public string Caption => "CAD stand-in";
        public CommandState CommandState => commands;

        internal Design Active
        {
            get
            {
                string path = Environment.GetEnvironmentVariable("CAD_DESIGN_FILE");
                if (string.IsNullOrEmpty(path))
                    throw new InvalidOperationException("No design file is open: CAD_DESIGN_FILE is not set.");
                path = Path.GetFullPath(path);
                if (design == null || design.Path != path)
                    design = new Design(path);
                return design;
            }
        }

        /// <summary>
        /// Template is ignored here and in the other Create methods, whereas MicroStation takes the
        /// new element's level, colour, line style and weight from it.
        /// </summary>
        public LineElement CreateLineElement1(Element Template, ref Array Vertices) => new Line(Vertices);
        public ShapeElement CreateShapeElement1(Element Template, ref Array Vertices, MsdFillMode FillMode) => new Shape(Vertices) { FillMode = FillMode };
        /// <summary>
        /// Rotation is ignored, so the ellipse always stays aligned with the axes, unlike in
        /// MicroStation.
        /// </summary>
        public EllipseElement CreateEllipseElement2(Element Template, ref Point3d Origin, double PrimaryRadius, double SecondaryRadius, ref Matrix3d Rotation, MsdFillMode FillMode) =>
            new Ellipse(Origin, PrimaryRadius, SecondaryRadius) { FillMode = FillMode };
        public TextElement CreateTextElement1(Element Template, string Text, ref Point3d Origin, ref Matrix3d Rotation) => new Text(Origin, Text);

        public DLong DLongFromLong(int Value) => new DLong { Low = Value, High = Value < 0 ? -1 : 0 };
        public Matrix3d Matrix3dIdentity() => new Matrix3d { RowX = new Point3d { X = 1 }, RowY = new Point3d { Y = 1 }, RowZ = new Point3d { Z = 1 } };
        public Point3d Point3dFromXYZ(double X, double Y, double Z) => new Point3d { X = X, Y = Y, Z = Z };
        public void ShowCommand(string Command) { }
        public void ShowPrompt(string Prompt) { }
        public int UpdateGraphicGroupNumber() => ++Active.LastGraphicGroup;
    }

    public class Commands : CommandState
    {
        private readonly DrawHints hints = new DrawHints();
        public AccuDrawHints AccuDrawHints => hints;
        public void StartDefaultCommand() { }
        public void DisableAccuSnap() { }

        /// <summary>
        /// Stands for the user's pick: the design file's elements are offered in file order and the
        /// first one the locator accepts is handed to Accept.
        /// </summary>
        public void StartLocate(ILocateCommandEvents Locate)
        {
            // Returns only after the whole locate has run without user input, whereas
            // MicroStation's StartLocate returns at once and raises these events as the user
            // picks.
            Locate.Start();
            foreach (Graphic element in Host.Running.Active.Elements.ToArray())
            {
                Point3d point = element is Chainable path ? path.PointAtDistance(0) : default(Point3d);
                bool accepted = false;
                Locate.LocateFilter(element, ref point, ref accepted);
                if (accepted)
                {
                    Locate.Accept(element, ref point, null);
                    return;
                }
            }
            Locate.LocateFailed();
        }
    }

    public class DrawHints : AccuDrawHints
    {
        public bool IsEnabled { get; private set; } = true;
        public void Deactivate() => IsEnabled = false;
    }
}
