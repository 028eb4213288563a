// Stand-in replacement for Mono's unimplemented System.Windows.Forms.DataVisualization charting,
// written for this program: the element base classes and the (named) element collections.
using System.Collections.ObjectModel;
using System.Drawing;

namespace System.Windows.Forms.DataVisualization.Charting
{
    /// <summary>Base of every chart element: knows its owner so that a change repaints the chart.</summary>
    public abstract class ChartElement
    {
        internal object Parent;

        internal Chart Chart
        {
            get
            {
                object p = Parent;
                for (int i = 0; i < 8 && p != null; i++)
                {
                    if (p is Chart c) return c;
                    p = (p as ChartElement)?.Parent;
                }
                return null;
            }
        }

        internal void Invalidate() { Chart?.InvalidateChart(); }
    }

    public abstract class ChartNamedElement : ChartElement
    {
        private string _name = "";
        public virtual string Name
        {
            get { return _name; }
            // Renaming does not check the owning collection, so two elements can end up with the
            // same name; the library throws ArgumentException when the new name is already used
            // there.
            set { _name = value ?? ""; Invalidate(); }
        }
    }

    /// <summary>A collection whose items belong to an owner (chart, area, axis or series).</summary>
    public class ChartElementCollection<T> : Collection<T> where T : ChartElement
    {
        internal object Owner;

        internal ChartElementCollection(object owner) { Owner = owner; }

        internal Chart Chart => Owner as Chart ?? (Owner as ChartElement)?.Chart;

        /// <summary>
        /// Every add, replace, remove or clear repaints at once, and ResumeUpdates simply repaints
        /// again: there is no SuspendUpdates counter to hold repaints back, as the library's
        /// collections have.
        /// </summary>
        protected void Changed() { Chart?.InvalidateChart(); }

        /// <summary>Repaints the chart with the collection's current content.</summary>
        public void ResumeUpdates() { Changed(); }

        protected override void InsertItem(int index, T item)
        {
            if (item == null) throw new ArgumentNullException(nameof(item));
            item.Parent = Owner;
            base.InsertItem(index, item);
            Changed();
        }

        protected override void SetItem(int index, T item)
        {
            if (item == null) throw new ArgumentNullException(nameof(item));
            this[index].Parent = null;
            item.Parent = Owner;
            base.SetItem(index, item);
            Changed();
        }

        protected override void RemoveItem(int index)
        {
            this[index].Parent = null;
            base.RemoveItem(index);
            Changed();
        }

        protected override void ClearItems()
        {
            foreach (T t in this) t.Parent = null;
            base.ClearItems();
            Changed();
        }

    }

    /// <summary>Collection of named elements, looked up by index or by name.</summary>
    public class ChartNamedElementCollection<T> : ChartElementCollection<T> where T : ChartNamedElement
    {
        internal ChartNamedElementCollection(object owner) : base(owner) { }

        /// <summary>Prefix of the names given to elements added without one ("Series" gives Series1, Series2...).</summary>
        internal virtual string NamePrefix => typeof(T).Name;

        public new T this[int index]
        {
            get { return base[index]; }
            set { base[index] = value; }
        }

        public T this[string name]
        {
            get
            {
                int i = IndexOf(name);
                if (i < 0) throw new ArgumentException("A chart element with the name '" + name + "' could not be found in the '" + GetType().Name + "'.");
                return this[i];
            }
            set
            {
                int i = IndexOf(name);
                if (i < 0) Add(value); else this[i] = value;
            }
        }

        public int IndexOf(string name)
        {
            for (int i = 0; i < Count; i++) if (this[i].Name == name) return i;
            return -1;
        }

        public T FindByName(string name)
        {
            int i = IndexOf(name);
            return i < 0 ? null : this[i];
        }

        private string NextUniqueName()
        {
            for (int n = 1; ; n++)
            {
                string s = NamePrefix + n;
                if (IndexOf(s) < 0) return s;
            }
        }

        protected override void InsertItem(int index, T item)
        {
            if (item == null) throw new ArgumentNullException(nameof(item));
            if (string.IsNullOrEmpty(item.Name)) item.Name = NextUniqueName();
            else if (IndexOf(item.Name) >= 0) throw new ArgumentException("A chart element with the name '" + item.Name + "' already exists in the '" + GetType().Name + "'.");
            base.InsertItem(index, item);
        }

        protected override void SetItem(int index, T item)
        {
            if (item == null) throw new ArgumentNullException(nameof(item));
            if (string.IsNullOrEmpty(item.Name)) item.Name = NextUniqueName();
            int other = IndexOf(item.Name);
            if (other >= 0 && other != index) throw new ArgumentException("A chart element with the name '" + item.Name + "' already exists in the '" + GetType().Name + "'.");
            base.SetItem(index, item);
        }
    }

    public class SeriesCollection : ChartNamedElementCollection<Series>
    {
        internal SeriesCollection(Chart owner) : base(owner) { }
        internal override string NamePrefix => "Series";
    }

    public class ChartAreaCollection : ChartNamedElementCollection<ChartArea>
    {
        internal ChartAreaCollection(Chart owner) : base(owner) { }
        internal override string NamePrefix => "ChartArea";
    }

    public class LegendCollection : ChartNamedElementCollection<Legend>
    {
        internal LegendCollection(Chart owner) : base(owner) { }
        internal override string NamePrefix => "Legend";
    }

    public class TitleCollection : ChartNamedElementCollection<Title>
    {
        internal TitleCollection(Chart owner) : base(owner) { }
        internal override string NamePrefix => "Title";
        /// <summary>Adds a title showing the given text; its name is the next free "TitleN".</summary>
        public Title Add(string text) { var t = new Title(text); Add(t); return t; }
    }

    public class AnnotationCollection : ChartNamedElementCollection<Annotation>
    {
        internal AnnotationCollection(object owner) : base(owner) { }
        internal override string NamePrefix => "Annotation";
    }

    public class StripLinesCollection : ChartElementCollection<StripLine>
    {
        internal StripLinesCollection(Axis owner) : base(owner) { }
    }

    public class CustomLabelsCollection : ChartElementCollection<CustomLabel>
    {
        internal CustomLabelsCollection(Axis owner) : base(owner) { }

        public CustomLabel Add(double fromPosition, double toPosition, string text)
        {
            var l = new CustomLabel { FromPosition = fromPosition, ToPosition = toPosition, Text = text };
            Add(l);
            return l;
        }
    }

    /// <summary>Position of an element in percent of its container (the chart, or the chart area for InnerPlotPosition).</summary>
    public class ElementPosition : ChartElement
    {
        private float _x, _y, _w, _h;
        private bool _auto = true;
        // Values worked out by the last layout while Auto is on.
        internal RectangleF AutoRect;

        public ElementPosition() { }
        public ElementPosition(float x, float y, float width, float height)
        {
            _x = x; _y = y; _w = width; _h = height; _auto = false;
        }

        /// <summary>
        /// Auto can only be read here, and only inside this assembly; the library's
        /// ElementPosition.Auto is public and can be set back to true.
        /// </summary>
        internal bool Auto => _auto;

        /// <summary>
        /// No range check on any of the four setters: values outside 0 to 100 are stored, whereas
        /// the library throws ArgumentOutOfRangeException.
        /// </summary>
        public float X { get { return _auto ? AutoRect.X : _x; } set { BeginSet(); _x = value; Invalidate(); } }
        public float Y { get { return _auto ? AutoRect.Y : _y; } set { BeginSet(); _y = value; Invalidate(); } }
        public float Width { get { return _auto ? AutoRect.Width : _w; } set { BeginSet(); _w = value; Invalidate(); } }
        public float Height { get { return _auto ? AutoRect.Height : _h; } set { BeginSet(); _h = value; Invalidate(); } }

        // Setting one value turns automatic placement off; the others keep the last layout's values.
        private void BeginSet()
        {
            if (!_auto) return;
            _x = AutoRect.X; _y = AutoRect.Y; _w = AutoRect.Width; _h = AutoRect.Height;
            _auto = false;
        }

        internal RectangleF ToRectangleF() { return new RectangleF(X, Y, Width, Height); }

        internal void CopyFrom(ElementPosition p)
        {
            _x = p._x; _y = p._y; _w = p._w; _h = p._h; _auto = p._auto; AutoRect = p.AutoRect;
        }
    }
}
