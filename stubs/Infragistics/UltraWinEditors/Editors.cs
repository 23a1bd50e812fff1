// Stand-in for Infragistics.Win.UltraWinEditors: text, numeric, combo, check, option-set and date editors over Windows Forms controls.
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinEditors
{
    public enum NumericType { Integer, Double, Decimal }

    public class EditorButton
    {
        public string Text { get; set; }
        public object Tag { get; set; }
        public Appearance Appearance { get; set; }
        internal Button Button;
    }

    public class DropDownEditorButton : EditorButton
    {
        public Control Control { get; set; }
    }

    public class EditorButtonsCollection : CollectionBase
    {
        internal Action<EditorButton> Added;
        public EditorButton this[int i] => (EditorButton)List[i];
        public int Add(EditorButton b) { int i = List.Add(b); Added?.Invoke(b); return i; }
    }

    public class EditorButtonEventArgs : EventArgs
    {
        public EditorButtonEventArgs(EditorButton button, object context) { Button = button; Context = context; }
        public EditorButton Button { get; }
        public object Context { get; }
    }

    public delegate void EditorButtonEventHandler(object sender, EditorButtonEventArgs e);

    public class TextEditorControlBase : UltraControlBase
    {
        internal readonly TextBox Box = new TextBox { BorderStyle = BorderStyle.FixedSingle };
        public TextEditorControlBase() : this(true) { }
        protected override Size DefaultSize => new Size(100, 21);
        // A combo editor hosts its own list box instead of the text box.
        protected TextEditorControlBase(bool hostBox) { if (hostBox) Host(Box); Box.TextChanged += (s, e) => ValueChanged?.Invoke(this, e); }
        public event EventHandler ValueChanged;
        public event Infragistics.Win.PropertyChangedEventHandler PropertyChanged;
        public virtual bool ReadOnly
        {
            get => Box.ReadOnly;
            set { if (Box.ReadOnly == value) return; Box.ReadOnly = value; PropertyChanged?.Invoke(this, new Infragistics.Win.PropertyChangedEventArgs(new PropChangeInfo(this, "ReadOnly"))); }
        }
        public virtual object Value { get => Box.Text; set => Box.Text = value == null || value is DBNull ? "" : value.ToString(); }
        public int MaxLength { get => Box.MaxLength; set => Box.MaxLength = value; }
        public bool Multiline { get => Box.Multiline; set => Box.Multiline = value; }
        public bool AcceptsTab { get => Box.AcceptsTab; set => Box.AcceptsTab = value; }
        public bool HideSelection { get => Box.HideSelection; set => Box.HideSelection = value; }
        public char PasswordChar { get => Box.PasswordChar; set => Box.PasswordChar = value; }
        Appearance appearance;
        public Appearance Appearance { get => appearance; set { appearance = value; value?.ApplyTo(Box); } }
        public void SelectAll() => Box.SelectAll();
        public void Undo() => Box.Undo();
        public void Clear() => Box.Clear();
        public new void Select() => Box.Select();
        public new bool Focus() => Box.Focus();
    }

    public class UltraTextEditor : TextEditorControlBase
    {
        ToolStripDropDown drop;
        public UltraTextEditor() { ButtonsRight.Added = AddButton; }
        public EditorButtonsCollection ButtonsRight { get; } = new EditorButtonsCollection();
        public event EditorButtonEventHandler EditorButtonClick;

        void AddButton(EditorButton b)
        {
            b.Button = new Button { Text = b.Text ?? "...", Dock = DockStyle.Right, Width = 22, FlatStyle = FlatStyle.System };
            b.Button.Click += (s, e) =>
            {
                b.Button.Text = b.Text ?? "...";
                if (b is DropDownEditorButton d && d.Control != null)
                {
                    CloseEditorButtonDropDowns();
                    var home = d.Control.Parent;
                    d.Control.Visible = true;
                    var host = new ToolStripControlHost(d.Control) { AutoSize = false, Size = d.Control.Size };
                    var shown = drop = new ToolStripDropDown { Padding = Padding.Empty };
                    drop.Items.Add(host);
                    // Once closed, the drop-down gives the program's control back, hidden, to where its form placed it, lets go of the keyboard
                    // and is disposed.
                    drop.Closed += (s2, e2) =>
                    {
                        shown.Items.Remove(host);
                        d.Control.Visible = false;
                        home?.Controls.Add(d.Control);
                        DropDownHelper.Release(shown);
                    };
                    drop.Show(this, 0, Height);
                    // Under Mono the control is scaled to the dialog's font only once shown, and its children come out larger still:
                    // host and control take the size that reaches the farthest right and bottom edge of its visible children.
                    host.Size = d.Control.Size = Reach(d.Control, d.Control, d.Control.ClientSize) + (d.Control.Size - d.Control.ClientSize);
                }
                else EditorButtonClick?.Invoke(this, new EditorButtonEventArgs(b, this));
            };
            Controls.Add(b.Button);
            b.Button.BringToFront();
            Box.SendToBack();
        }

        public void CloseEditorButtonDropDowns() { drop?.Close(); drop = null; }

        // The farthest right and bottom edge, in top's client area, that c's visible children reach, their parents' borders included.
        static Size Reach(Control top, Control c, Size z)
        {
            foreach (Control k in c.Controls)
                if (k.Visible)
                {
                    var p = top.PointToClient(c.PointToScreen(new Point(k.Right, k.Bottom))) + (c == top ? Size.Empty : c.Size - c.ClientSize);
                    z = Reach(top, k, new Size(Math.Max(z.Width, p.X), Math.Max(z.Height, p.Y)));
                }
            return z;
        }
    }

    public class UltraNumericEditor : UltraControlBase
    {
        readonly NumericUpDown box = new NumericUpDown { Minimum = decimal.MinValue, Maximum = decimal.MaxValue };
        /// <summary>
        /// BeforeEnterEditMode gets a new CancelEventArgs whose Cancel is never read, so a handler
        /// cannot keep the editor out of edit mode in this stub, unlike Infragistics, where setting
        /// Cancel does that.
        /// </summary>
        public UltraNumericEditor() { Host(box); box.ValueChanged += (s, e) => ValueChanged?.Invoke(this, e); box.Enter += (s, e) => BeforeEnterEditMode?.Invoke(this, new CancelEventArgs()); }
        public event EventHandler ValueChanged;
        public event CancelEventHandler BeforeEnterEditMode;
        public NumericType NumericType { get; set; }
        /// <summary>
        /// PromptChar is only stored and changes nothing shown, unlike Infragistics, which displays
        /// it in empty mask positions.
        /// </summary>
        public char PromptChar { get; set; }
        /// <summary>
        /// The spin-button style and ButtonAppearance are only stored; the NumericUpDown always
        /// shows its spin buttons, whereas Infragistics applies both settings.
        /// </summary>
        public ButtonDisplayStyle SpinButtonDisplayStyle { get; set; }
        public Appearance ButtonAppearance { get; } = new Appearance();
        public string MaskInput
        {
            // The getter gives null whatever mask was set, unlike Infragistics, which returns the
            // mask. The setter keeps only the count of characters after the first dot, used as
            // decimal places, and ignores the rest of the mask.
            get => null;
            set { int dot = value?.IndexOf('.') ?? -1; box.DecimalPlaces = dot < 0 ? 0 : value.Length - dot - 1; }
        }
        public object MaxValue { get => box.Maximum; set => box.Maximum = Convert.ToDecimal(value); }
        public object MinValue { get => box.Minimum; set => box.Minimum = Convert.ToDecimal(value); }
        public object Value
        {
            get => NumericType == NumericType.Double ? (object)(double)box.Value : NumericType == NumericType.Integer ? (object)(int)box.Value : box.Value;
            set
            {
                decimal v = value == null || value is DBNull || value as string == "" ? 0 : Convert.ToDecimal(value);
                box.Value = Math.Max(box.Minimum, Math.Min(box.Maximum, v));
            }
        }
    }

    public class UltraCheckEditor : CheckBox, ISupportInitialize
    {
        public UltraCheckEditor() { CheckStateChanged += (s, e) => CheckedValueChanged?.Invoke(this, e); }
        public event EventHandler CheckedValueChanged;
        public object CheckedValue
        {
            get => CheckState == CheckState.Indeterminate ? null : (object)Checked;
            set { if (value == null || value is DBNull) CheckState = CheckState.Indeterminate; else Checked = Convert.ToBoolean(value); }
        }
        public Color BackColorInternal { get => BackColor; set => BackColor = value; }
        /// <summary>
        /// Both are empty here, so initialization brackets have no effect on this check box.
        /// </summary>
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraComboEditor : TextEditorControlBase
    {
        readonly ComboBox box = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList };
        readonly ValueList list = new ValueList();
        bool filling;
        public UltraComboEditor() : base(false)
        {
            Host(box);
            list.ValueListItems.Changed = Fill;
            box.SelectedIndexChanged += (s, e) => { if (!filling) { ValueChanged?.Invoke(this, e); SelectionChanged?.Invoke(this, e); } };
            // Cancel on these args is never read, so a BeforeDropDown handler cannot stop the list
            // from opening, unlike Infragistics, where Cancel does that.
            box.DropDown += (s, e) => BeforeDropDown?.Invoke(this, new CancelEventArgs());
            box.DropDownClosed += (s, e) => AfterCloseUp?.Invoke(this, e);
        }
        public event EventHandler SelectionChanged, AfterCloseUp;
        public new event EventHandler ValueChanged;
        public event CancelEventHandler BeforeDropDown;
        public ValueListItemsCollection Items => list.ValueListItems;
        public Infragistics.Win.DropDownStyle DropDownStyle
        {
            get => box.DropDownStyle == ComboBoxStyle.DropDown ? Infragistics.Win.DropDownStyle.DropDown : Infragistics.Win.DropDownStyle.DropDownList;
            set => box.DropDownStyle = value == Infragistics.Win.DropDownStyle.DropDown ? ComboBoxStyle.DropDown : ComboBoxStyle.DropDownList;
        }
        public override bool ReadOnly { get => !box.Enabled; set => box.Enabled = !value; }
        object dataSource; string displayMember, valueMember;
        // Setting the source or a member binds the items again.
        public object DataSource { get => dataSource; set { dataSource = value; DataBind(); } }
        public string DisplayMember { get => displayMember; set { displayMember = value; if (dataSource != null) DataBind(); } }
        public string ValueMember { get => valueMember; set { valueMember = value; if (dataSource != null) DataBind(); } }

        void Fill()
        {
            filling = true;
            var sel = box.SelectedItem;
            box.BeginUpdate(); box.Items.Clear();
            foreach (ValueListItem i in list.ValueListItems) box.Items.Add(i);
            box.EndUpdate();
            if (sel != null && box.Items.Contains(sel)) box.SelectedItem = sel;
            filling = false;
        }

        // Fills the items from DataSource: DisplayMember gives the text, ValueMember (else the first property) the value, the object is ListObject.
        public void DataBind()
        {
            var items = DataSource == null ? null : ListHelper.ListOf(DataSource, null);
            var ps = ListHelper.ItemProps(items, null);
            list.ValueListItems.Changed = null;
            list.ValueListItems.Clear();
            if (items != null)
                foreach (var o in items)
                {
                    var v = !string.IsNullOrEmpty(ValueMember) ? ps.Find(ValueMember, true)?.GetValue(o) : string.IsNullOrEmpty(DisplayMember) || ps.Count == 0 ? o : ps[0].GetValue(o);
                    var t = string.IsNullOrEmpty(DisplayMember) ? o?.ToString() : ps.Find(DisplayMember, true)?.GetValue(o)?.ToString();
                    list.ValueListItems.Add(new ValueListItem(v, t) { ListObject = o });
                }
            list.ValueListItems.Changed = Fill;
            Fill();
        }

        public ValueListItem SelectedItem { get => box.SelectedItem as ValueListItem; set => box.SelectedItem = value; }
        public int SelectedIndex { get => box.SelectedIndex; set => box.SelectedIndex = value < box.Items.Count ? value : -1; }
        public override object Value { get => SelectedItem?.DataValue ?? (box.DropDownStyle == ComboBoxStyle.DropDown ? box.Text : null); set => SelectedItem = list.FindByDataValue(value); }
        public int FindString(string text) => box.FindString(text);
        public new void Clear() { Items.Clear(); box.Text = ""; }
        public new bool Focus() => box.Focus();
    }

    public class UltraOptionSet : Panel, ISupportInitialize
    {
        readonly ValueList list = new ValueList();
        int index = -1;
        public UltraOptionSet() { list.ValueListItems.Changed = Fill; }
        public event EventHandler ValueChanged;
        public ValueListItemsCollection Items => list.ValueListItems;
        public int ItemSpacingVertical { get; set; }
        public int ItemSpacingHorizontal { get; set; }
        /// <summary>
        /// UseFlatMode and BorderStyle are only stored and never change how the set is drawn,
        /// unlike Infragistics, which applies them.
        /// </summary>
        public DefaultableBoolean UseFlatMode { get; set; }
        public new UIElementBorderStyle BorderStyle { get; set; }
        public ValueListItem CheckedItem => index < 0 || index >= Items.Count ? null : Items[index];
        public int CheckedIndex
        {
            get => index;
            set
            {
                if (index == value) return;
                index = value;
                for (int i = 0; i < Controls.Count; i++) ((RadioButton)Controls[i]).Checked = i == value;
                ValueChanged?.Invoke(this, EventArgs.Empty);
                // The library's text is the checked item's display text, so a change of item raises TextChanged as well.
                OnTextChanged(EventArgs.Empty);
            }
        }

        void Fill()
        {
            Controls.Clear();
            foreach (ValueListItem it in list.ValueListItems)
            {
                var r = new RadioButton { Text = it.DisplayText, AutoSize = true, Checked = Controls.Count == index };
                int n = Controls.Count;
                r.CheckedChanged += (s, e) => { if (r.Checked) CheckedIndex = n; };
                Controls.Add(r);
            }
        }

        // Items stand one under the other while they fit the set's height, and go on in a next column beside them when they don't.
        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            int x = 2 + ItemSpacingHorizontal, y = 2, w = 0;
            foreach (Control r in Controls)
            {
                int h = r.PreferredSize.Height;
                if (y > 2 && y + h > ClientSize.Height) { x += w + 6 + ItemSpacingHorizontal; y = 2; w = 0; }
                r.Location = new Point(x, y);
                w = Math.Max(w, r.Width);
                y += h + ItemSpacingVertical;
            }
        }
        /// <summary>
        /// Empty here, so BeginInit/EndInit do not hold back Fill or layout while the form sets
        /// items.
        /// </summary>
        public void BeginInit() { }
        public void EndInit() { }
    }

    // A date box over the calendar combo, whose drop-down shows days and whose KeyDown handlers come before its own keys.
    public class UltraDateTimeEditor : UltraControlBase
    {
        readonly UltraWinSchedule.UltraCalendarCombo box = new UltraWinSchedule.UltraCalendarCombo { Value = DateTime.Today };
        public UltraDateTimeEditor()
        {
            Host(box);
            box.ValueChanged += (s, e) => ValueChanged?.Invoke(this, e);
            // Cancel is never read here either, so the calendar drops down even if a handler asks
            // to cancel, unlike Infragistics.
            box.DropDown += (s, e) => BeforeDropDown?.Invoke(this, new CancelEventArgs());
            box.CloseUp += (s, e) => AfterCloseUp?.Invoke(this, e);
        }
        public event EventHandler ValueChanged, AfterCloseUp;
        public event CancelEventHandler BeforeDropDown;
        public new event KeyEventHandler KeyDown { add => box.KeyDown += value; remove => box.KeyDown -= value; }
        /// <summary>
        /// Appearance is only stored and never applied to the calendar combo, unlike the text
        /// editors in this stub and unlike Infragistics.
        /// </summary>
        public Appearance Appearance { get; set; }
        public bool ReadOnly { get => !box.Enabled; set => box.Enabled = !value; }
        public DateTime DateTime { get => (DateTime)box.Value; set => box.Value = value; }
        public DateTime MaxDate { get => box.MaxDate; set => box.MaxDate = value; }
        public DateTime MinDate { get => box.MinDate; set => box.MinDate = value; }
        public object Value { get => box.Value; set { if (value is DateTime d) box.Value = d; else if (value != null && !(value is DBNull)) box.Value = Convert.ToDateTime(value); } }
    }
}
