// Stands for the CAD system's active design file and its model: levels, line styles, colour table and elements, kept in a text file.
namespace CADStandIn
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.Globalization;
    using System.IO;
    using System.Linq;
    using System.Text.RegularExpressions;
    using MicroStationDGN;

    /// <summary>
    /// One line each: "level NAME COLOUR", "style NAME", "color INDEX RED GREEN BLUE", or an element
    /// (see Graphic) followed by attributes KEY=VALUE. Lines starting with # are comments.
    /// Added levels and elements are appended to the file at once.
    /// </summary>
    public class Design : DesignFile, ModelReference
    {
        private static readonly Regex Token = new Regex("(?:(\\w+)=)?(?:\"([^\"]*)\"|(\\S+))");
        public readonly string Path;
        internal readonly List<Graphic> Elements = new List<Graphic>();
        internal int LastGraphicGroup;
        private readonly LevelList levels = new LevelList();
        private readonly StyleList styles = new StyleList();
        private readonly Palette colors = new Palette();
        private int lastId;
        private bool needsNewLine;

        public Design(string path)
        {
            Path = path;
            if (!File.Exists(path))
                return;
            string text = File.ReadAllText(path);
            needsNewLine = text.Length > 0 && !text.EndsWith("\n");
            string[] lines = text.Split('\n');
            Chain chain = null;
            for (int n = 0; n < lines.Length; n++)
            {
                try
                {
                    chain = Read(lines[n], chain);
                }
                catch (Exception ex)
                {
                    throw new FormatException($"{path} line {n + 1}: {ex.Message}", ex);
                }
            }
            if (chain != null)
                throw new FormatException($"{path}: \"chain\" without \"end\"");
        }

        public LineStyles LineStyles => styles;
        public Levels Levels => levels;
        public ColorTable ExtractColorTable() => colors;

        public Level AddNewLevel(string LevelName)
        {
            var level = new LevelEntry { Name = LevelName };
            levels.Items.Add(level);
            Write($"level {Quote(LevelName)} 0");
            return level;
        }

        /// <summary>
        /// Levels are written when they are added.
        /// </summary>
        public void RewriteLevels() { }

        public void AddElement(Element Element)
        {
            var element = (Graphic)Element;
            Attach(element);
            Write(element.ToText());
        }

        /// <summary>
        /// Does nothing in this stub; MicroStation empties the selection set.
        /// </summary>
        public void UnselectAllElements() { }
        /// <summary>
        /// Does nothing here, whereas MicroStation adds the element to the selection set, shown as
        /// selected when DisplayAsSelected is true.
        /// </summary>
        public void SelectElement(Element Element, bool DisplayAsSelected) { }
        /// <summary>
        /// Always throws in this stub; MicroStation creates a named group with this name and
        /// description.
        /// </summary>
        public NamedGroupElement AddNewNamedGroup(string Name, string Description) => throw new NotSupportedException();

        public Element GetElementByID(ref DLong ElementID)
        {
            long id = (uint)ElementID.Low | ((long)ElementID.High << 32);
            return Elements.FirstOrDefault(e => e.ID64 == id) ?? throw new ArgumentException($"No element with ID {id} in {Path}");
        }

        internal static string Quote(string s) => s.Length == 0 || s.Any(char.IsWhiteSpace) ? "\"" + s + "\"" : s;
        internal static string Number(double d) => d.ToString(CultureInfo.InvariantCulture);

        private void Attach(Graphic element)
        {
            element.ID64 = ++lastId;
            LastGraphicGroup = Math.Max(LastGraphicGroup, element.GraphicGroup);
            Elements.Add(element);
        }

        private void Write(string text)
        {
            File.AppendAllText(Path, (needsNewLine ? "\n" : "") + text + "\n");
            needsNewLine = false;
        }

        /// <summary>
        /// Reads one line; inside "chain" ... "end" the lines are the chain's parts.
        /// </summary>
        private Chain Read(string line, Chain chain)
        {
            var words = new List<string>();
            var attributes = new List<KeyValuePair<string, string>>();
            foreach (Match m in Token.Matches(line))
            {
                string value = m.Groups[2].Success ? m.Groups[2].Value : m.Groups[3].Value;
                if (m.Groups[1].Success)
                    attributes.Add(new KeyValuePair<string, string>(m.Groups[1].Value.ToLowerInvariant(), value));
                else
                    words.Add(value);
            }
            if (words.Count == 0 || words[0].StartsWith("#"))
                return chain;
            string kind = words[0].ToLowerInvariant();
            string[] args = words.Skip(1).ToArray();
            Graphic element;
            switch (kind)
            {
                case "level":
                    levels.Items.Add(new LevelEntry { Name = args[0], ElementColor = int.Parse(args[1]) });
                    return chain;
                case "style":
                    styles.Items.Add(new StyleEntry(args[0]));
                    return chain;
                case "color":
                    colors.Set(int.Parse(args[0]), byte.Parse(args[1]), byte.Parse(args[2]), byte.Parse(args[3]));
                    return chain;
                case "end":
                    Attach(chain ?? throw new FormatException("\"end\" without \"chain\""));
                    return null;
                case "line": element = new Line(args.Select(Point).ToArray()); break;
                case "arc": element = new Arc(Point(args[0]), double.Parse(args[1], CultureInfo.InvariantCulture), double.Parse(args[2], CultureInfo.InvariantCulture), double.Parse(args[3], CultureInfo.InvariantCulture)); break;
                case "chain": element = new Chain(); break;
                case "shape": element = new Shape(args.Select(Point).ToArray()); break;
                case "ellipse": element = new Ellipse(Point(args[0]), double.Parse(args[1], CultureInfo.InvariantCulture), double.Parse(args[2], CultureInfo.InvariantCulture)); break;
                case "text": element = new Text(Point(args[0]), args[1]); break;
                default: throw new FormatException($"unknown kind \"{words[0]}\"");
            }
            foreach (var a in attributes)
                Apply(element, a.Key, a.Value);
            if (chain != null)
            {
                chain.Parts.Add(element is Line || element is Arc ? (Chainable)element : throw new FormatException("a chain holds only lines and arcs"));
                return chain;
            }
            if (element is Chain started)
                return started;
            Attach(element);
            return null;
        }

        private void Apply(Graphic element, string key, string value)
        {
            switch (key)
            {
                case "level": element.Level = levels.Find(value, null) ?? throw new FormatException($"unknown level \"{value}\""); break;
                case "color": element.Color = int.Parse(value); break;
                case "style": element.LineStyle = styles[value]; break;
                case "weight": element.LineWeight = value == "ByLevel" ? Host.ByLevelWeight : int.Parse(value); break;
                case "group": element.GraphicGroup = int.Parse(value); break;
                case "fill": element.FillMode = (MsdFillMode)Array.IndexOf(Graphic.FillNames, value) - 1; break;
                case "fillcolor": element.FillColor = int.Parse(value); break;
                case "transparency": element.Transparency = double.Parse(value, CultureInfo.InvariantCulture); break;
                default: throw new FormatException($"unknown attribute \"{key}\"");
            }
        }

        private static Point3d Point(string text)
        {
            double[] c = text.Split(',').Select(s => double.Parse(s, CultureInfo.InvariantCulture)).ToArray();
            return new Point3d { X = c[0], Y = c[1], Z = c.Length > 2 ? c[2] : 0 };
        }
    }

    public class LevelEntry : Level
    {
        public string Name { get; internal set; }
        public int ElementColor { get; internal set; }
    }

    public class LevelList : Levels
    {
        internal readonly List<LevelEntry> Items = new List<LevelEntry>();
        public IEnumerator GetEnumerator() => Items.GetEnumerator();

        public Level Find(string Name, Level PreviouslyFoundLevel) =>
            Items.Skip(Items.IndexOf(PreviouslyFoundLevel as LevelEntry) + 1).FirstOrDefault(l => l.Name == Name);
    }

    public class StyleEntry : LineStyle
    {
        public string Name { get; }
        public StyleEntry(string name) { Name = name; }
    }

    /// <summary>
    /// ByLevel and the line codes 0 to 7 are in every design file; the file adds named styles.
    /// </summary>
    public class StyleList : LineStyles
    {
        internal readonly List<StyleEntry> Items = new[] { "ByLevel", "0", "1", "2", "3", "4", "5", "6", "7" }.Select(n => new StyleEntry(n)).ToList();

        public LineStyle this[object Index] =>
            Items.FirstOrDefault(s => s.Name == Convert.ToString(Index)) ?? throw new ArgumentException($"No line style named \"{Index}\" in the design file");

        public IEnumerator GetEnumerator() => Items.GetEnumerator();
        /// <summary>
        /// Always throws in this stub; MicroStation looks through the line styles for a name
        /// matching the pattern, going on after the previously found style.
        /// </summary>
        public LineStyle Find(string NamePattern, LineStyle PreviouslyFoundLineStyle) => throw new NotSupportedException();
        /// <summary>
        /// Does nothing here; MicroStation reloads the collection of line styles.
        /// </summary>
        public void Refresh() { }
    }

    /// <summary>
    /// 256 colours, red in the low byte, then green, then blue. Entries the file does not give come
    /// from a 6x6x6 colour cube (0 to 215) followed by greys (216 to 255).
    /// </summary>
    public class Palette : ColorTable
    {
        private readonly int[] rgb = Enumerable.Range(0, 256).Select(i => i < 216
            ? (i / 36 * 51) | (i / 6 % 6 * 51) << 8 | (i % 6 * 51) << 16
            : (i - 216) * 255 / 39 * 0x010101).ToArray();

        public int GetColorAtIndex(int Index) => rgb[Index];
        internal void Set(int index, byte red, byte green, byte blue) => rgb[index] = red | green << 8 | blue << 16;
    }
}
