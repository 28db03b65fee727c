// Stands in for the GrapeCity MultiRow grid library (GrapeCity.Win.MultiRow), which can't be had here:
// cell styles. Back/fore colour, font, alignment and format are drawn; the rest is stored only.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace GrapeCity.Win.MultiRow
{
    /// <summary>A bag of look settings; a value left unset lets the next style in the chain decide.</summary>
    public class CellStyle
    {
        private MultiRowContentAlignment? _textAlign;
        private ImeMode? _imeMode;

        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Color SelectionBackColor { get; set; }
        public Color SelectionForeColor { get; set; }
        public Color DisabledBackColor { get; set; }
        public Color DisabledForeColor { get; set; }
        public Color PatternColor { get; set; }
        public MultiRowHatchStyle PatternStyle { get; set; }
        public Font Font { get; set; }
        public Border Border { get; set; }
        public MultiRowContentAlignment TextAlign { get { return _textAlign ?? MultiRowContentAlignment.MiddleLeft; } set { _textAlign = value; } }
        public MultiRowContentAlignment ImageAlign { get; set; }
        public TextAdjustment TextAdjustment { get; set; }
        public LineAdjustment LineAdjustment { get; set; }
        public MultiRowTriState Multiline { get; set; }
        public MultiRowTriState WordWrap { get; set; }
        public MultiRowTriState UseCompatibleTextRendering { get; set; }
        public MultiRowTriState TextVertical { get; set; }
        public MultiRowTextImageRelation TextImageRelation { get; set; }
        public TextEffect TextEffect { get; set; }
        public float TextAngle { get; set; }
        public int TextIndent { get; set; }
        public string Format { get; set; }
        public ImeMode ImeMode { get { return _imeMode ?? ImeMode.NoControl; } set { _imeMode = value; } }
        public ImeSentenceMode ImeSentenceMode { get; set; }
        public GradientStyle GradientStyle { get; set; }
        public GradientDirection GradientDirection { get; set; }
        public Color[] GradientColors { get; set; }
        public GradientEffect BackgroundGradientEffect { get; set; }
        public Padding Padding { get; set; }
        public Padding Margin { get; set; }
        public object Tag { get; set; }

        internal virtual CellStyle Clone()
        {
            return (CellStyle)MemberwiseClone();
        }

        /// <summary>Fills what <paramref name="r"/> still lacks from this style (named styles looked up in <paramref name="named"/>).</summary>
        internal virtual void FillInto(ResolvedStyle r, NamedCellStyleDictionary named, int depth)
        {
            if (r.BackColor.IsEmpty) r.BackColor = BackColor;
            if (r.ForeColor.IsEmpty) r.ForeColor = ForeColor;
            if (r.SelectionBackColor.IsEmpty) r.SelectionBackColor = SelectionBackColor;
            if (r.SelectionForeColor.IsEmpty) r.SelectionForeColor = SelectionForeColor;
            if (r.Font == null) r.Font = Font;
            if (r.TextAlign == null) r.TextAlign = _textAlign;
            if (string.IsNullOrEmpty(r.Format)) r.Format = Format;
            if (r.ImeMode == null) r.ImeMode = _imeMode;
        }
    }

    /// <summary>The look of a cell once its style chain is followed.</summary>
    internal sealed class ResolvedStyle
    {
        public Color BackColor, ForeColor, SelectionBackColor, SelectionForeColor;
        public Font Font;
        public MultiRowContentAlignment? TextAlign;
        public string Format;
        public ImeMode? ImeMode;
    }

    /// <summary>A style that takes its settings from the template's entry of the same name.</summary>
    public class NamedCellStyle : CellStyle
    {
        public NamedCellStyle(string name) { Name = name; }

        public string Name { get; private set; }

        internal override void FillInto(ResolvedStyle r, NamedCellStyleDictionary named, int depth)
        {
            base.FillInto(r, named, depth);
            CellStyle entry;
            if (named != null && depth < 8 && Name != null && named.TryGet(Name, out entry) && !ReferenceEquals(entry, this))
                entry.FillInto(r, named, depth + 1);
        }
    }

    /// <summary>Several styles together; a later one wins over an earlier one.</summary>
    public class CombinedCellStyle : CellStyle
    {
        private CellStyle[] _styles;

        public CombinedCellStyle(CellStyle[] styles) { _styles = styles ?? new CellStyle[0]; }

        internal override CellStyle Clone()
        {
            var copy = (CombinedCellStyle)base.Clone();
            copy._styles = Array.ConvertAll(_styles, s => s == null ? null : s.Clone());
            return copy;
        }

        internal override void FillInto(ResolvedStyle r, NamedCellStyleDictionary named, int depth)
        {
            base.FillInto(r, named, depth);
            for (int i = _styles.Length - 1; i >= 0; i--)
                if (_styles[i] != null) _styles[i].FillInto(r, named, depth + 1);
        }
    }

    /// <summary>Styles applied under conditions; kept for the designer, drawn as a plain style.</summary>
    public class ConditionalCellStyle : CellStyle
    {
        public ConditionalCellStyle(ConditionalCellStyleItem[] items) { Items = items; }
        internal ConditionalCellStyleItem[] Items { get; private set; }
    }

    public class ConditionalCellStyleItem
    {
        public ConditionalCellStyleItem(CellStyle style, ConditionalCellStyleOperator op, object value1, bool stopIfTrue)
        {
            Style = style; Operator = op; Value1 = value1; StopIfTrue = stopIfTrue;
        }
        internal CellStyle Style { get; private set; }
        internal ConditionalCellStyleOperator Operator { get; private set; }
        internal object Value1 { get; private set; }
        internal bool StopIfTrue { get; private set; }
    }

    public class NamedCellStyleDictionaryEntry
    {
        public NamedCellStyleDictionaryEntry(string name, CellStyle style) { Name = name; Style = style; }
        internal string Name { get; private set; }
        internal CellStyle Style { get; private set; }
    }

    /// <summary>The template's named styles, looked up by NamedCellStyle.</summary>
    public class NamedCellStyleDictionary
    {
        private readonly Dictionary<string, CellStyle> _styles = new Dictionary<string, CellStyle>();

        public void AddRange(NamedCellStyleDictionaryEntry[] entries)
        {
            foreach (var e in entries) _styles[e.Name] = e.Style;
        }

        public ICollection<CellStyle> Values { get { return _styles.Values; } }

        internal bool TryGet(string name, out CellStyle style) { return _styles.TryGetValue(name, out style); }
    }

    public class Border
    {
        public Line Top { get; set; }
        public Line Bottom { get; set; }
        public Line Left { get; set; }
        public Line Right { get; set; }
        public Line Outline { get; set; }
    }

    public struct Line
    {
        public Line(LineStyle style, Color color) : this() { Style = style; Color = color; }
        internal LineStyle Style { get; private set; }
        internal Color Color { get; private set; }
    }

    public class GradientEffect
    {
        public GradientEffect(Color[] colors, GradientStyle style, GradientDirection direction)
        {
            Colors = colors; Style = style; Direction = direction;
        }
        internal Color[] Colors { get; private set; }
        internal GradientStyle Style { get; private set; }
        internal GradientDirection Direction { get; private set; }
    }

    /// <summary>Line between frozen and scrolled cells; stored only.</summary>
    public class FreezeLines
    {
        public FreezeLines(Line line) { Line = line; }
        internal Line Line { get; private set; }
    }

    /// <summary>What a summary cell computes: the sum of the named cell over all rows.</summary>
    public class MathStatistics
    {
        public string CellName { get; set; }
    }

    /// <summary>One key of a sort: the cell, the order and the comparer that receives the two cell values.</summary>
    public class SortItem
    {
        public SortItem(string cellName, SortOrder order, IComparer comparer)
        {
            CellName = cellName; Order = order; Comparer = comparer;
        }
        internal string CellName { get; private set; }
        internal SortOrder Order { get; private set; }
        internal IComparer Comparer { get; private set; }
    }
}
