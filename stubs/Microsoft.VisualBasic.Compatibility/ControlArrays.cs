// Stand-in for the control arrays of Microsoft.VisualBasic.Compatibility.VB6 (the VB6 compatibility
// library), written from how Lab100's designer files and handlers use them: the designer puts each
// control in with SetIndex, handlers find it again with GetIndex, Item(index) is the default
// property, Load copies the lowest element as a new hidden control on the same parent, Unload
// removes one, and the events of every element are raised on the array with the element as sender.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
    /// <summary>An indexed set of components (VB6 control array); indexes may have gaps.</summary>
    public abstract class BaseControlArray<T> : Component, ISupportInitialize where T : Component
    {
        private readonly SortedDictionary<short, T> items = new SortedDictionary<short, T>();

        protected BaseControlArray() { }

        protected BaseControlArray(IContainer container)
        {
            container?.Add(this);
        }

        public T this[short index]
        {
            get
            {
                if (!items.TryGetValue(index, out T item))
                    throw new ArgumentOutOfRangeException(nameof(index), index, "Control array element doesn't exist");
                return item;
            }
        }

        public void SetIndex(T item, short index)
        {
            short old = GetIndex(item);
            if (old >= 0) items.Remove(old);
            else HookUpEvents(item);
            if (items.TryGetValue(index, out T other) && !ReferenceEquals(other, item))
            {
                UnhookEvents(other);
                items.Remove(index);
            }
            items[index] = item;
        }

        /// <summary>The element's index, or -1 when it is not in this array.</summary>
        public short GetIndex(T item)
        {
            foreach (var pair in items)
                if (ReferenceEquals(pair.Value, item)) return pair.Key;
            return -1;
        }

        public short Count() => (short)items.Count;

        public short LBound() => items.Count == 0 ? (short)0 : items.Keys.First();

        public short UBound() => items.Count == 0 ? (short)-1 : items.Keys.Last();

        protected bool Contains(short index) => items.ContainsKey(index);

        protected T Remove(short index)
        {
            T item = this[index];
            items.Remove(index);
            UnhookEvents(item);
            return item;
        }

        protected abstract void HookUpEvents(T item);

        protected abstract void UnhookEvents(T item);

        public void BeginInit() { }

        public void EndInit() { }
    }

    /// <summary>A control array of windows controls, with the events the handlers use.</summary>
    public abstract class ControlArray<T> : BaseControlArray<T> where T : Control
    {
        private static readonly HashSet<string> NotCopied = new HashSet<string>
            { "Name", "Visible", "TabIndex", "Parent", "Location", "Size", "Bounds", "ClientSize" };

        protected ControlArray() { }

        protected ControlArray(IContainer container) : base(container) { }

        public event EventHandler Click;
        public event EventHandler DoubleClick;
        public event MouseEventHandler MouseDown;
        public event MouseEventHandler MouseMove;
        public event MouseEventHandler MouseUp;
        public event PaintEventHandler Paint;

        /// <summary>
        /// Creates element <paramref name="index"/> as a copy of the lowest element (its set
        /// properties, position and size) on the same parent, hidden as in VB6.
        /// </summary>
        public void Load(short index)
        {
            if (Contains(index)) throw new ArgumentException("Object already loaded", nameof(index));
            if (Count() == 0) throw new InvalidOperationException("The control array has no element to copy");
            T template = this[LBound()];
            T copy = (T)Activator.CreateInstance(template.GetType());
            foreach (PropertyDescriptor p in TypeDescriptor.GetProperties(template))
            {
                if (p.IsReadOnly || !p.IsBrowsable || NotCopied.Contains(p.Name)
                    || p.SerializationVisibility == DesignerSerializationVisibility.Hidden) continue;
                try
                {
                    if (p.ShouldSerializeValue(template)) p.SetValue(copy, p.GetValue(template));
                }
                catch (Exception) { /* a property this control refuses is left at its default */ }
            }
            copy.Bounds = template.Bounds;
            copy.Visible = false;
            template.Parent?.Controls.Add(copy);
            SetIndex(copy, index);
        }

        /// <summary>Removes element <paramref name="index"/> from the array and its parent, and disposes it.</summary>
        public void Unload(short index)
        {
            T item = Remove(index);
            item.Parent?.Controls.Remove(item);
            item.Dispose();
        }

        protected override void HookUpEvents(T item)
        {
            item.Click += OnClick;
            item.DoubleClick += OnDoubleClick;
            item.MouseDown += OnMouseDown;
            item.MouseMove += OnMouseMove;
            item.MouseUp += OnMouseUp;
            item.Paint += OnPaint;
        }

        protected override void UnhookEvents(T item)
        {
            item.Click -= OnClick;
            item.DoubleClick -= OnDoubleClick;
            item.MouseDown -= OnMouseDown;
            item.MouseMove -= OnMouseMove;
            item.MouseUp -= OnMouseUp;
            item.Paint -= OnPaint;
        }

        private void OnClick(object sender, EventArgs e) => Click?.Invoke(sender, e);
        private void OnDoubleClick(object sender, EventArgs e) => DoubleClick?.Invoke(sender, e);
        private void OnMouseDown(object sender, MouseEventArgs e) => MouseDown?.Invoke(sender, e);
        private void OnMouseMove(object sender, MouseEventArgs e) => MouseMove?.Invoke(sender, e);
        private void OnMouseUp(object sender, MouseEventArgs e) => MouseUp?.Invoke(sender, e);
        private void OnPaint(object sender, PaintEventArgs e) => Paint?.Invoke(sender, e);
    }

    public class PictureBoxArray : ControlArray<PictureBox>
    {
        public PictureBoxArray() { }
        public PictureBoxArray(IContainer container) : base(container) { }
    }

    public class LabelArray : ControlArray<Label>
    {
        public LabelArray() { }
        public LabelArray(IContainer container) : base(container) { }
    }

    public class TextBoxArray : ControlArray<TextBox>
    {
        public TextBoxArray() { }
        public TextBoxArray(IContainer container) : base(container) { }
    }

    public class ButtonArray : ControlArray<Button>
    {
        public ButtonArray() { }
        public ButtonArray(IContainer container) : base(container) { }
    }

    public class GroupBoxArray : ControlArray<GroupBox>
    {
        public GroupBoxArray() { }
        public GroupBoxArray(IContainer container) : base(container) { }
    }

    public class PanelArray : ControlArray<Panel>
    {
        public PanelArray() { }
        public PanelArray(IContainer container) : base(container) { }
    }

    public class ListBoxArray : ControlArray<ListBox>
    {
        public ListBoxArray() { }
        public ListBoxArray(IContainer container) : base(container) { }
    }

    public class ComboBoxArray : ControlArray<ComboBox>
    {
        public ComboBoxArray() { }
        public ComboBoxArray(IContainer container) : base(container) { }

        public event EventHandler SelectedIndexChanged;

        protected override void HookUpEvents(ComboBox item)
        {
            base.HookUpEvents(item);
            item.SelectedIndexChanged += OnSelectedIndexChanged;
        }

        protected override void UnhookEvents(ComboBox item)
        {
            base.UnhookEvents(item);
            item.SelectedIndexChanged -= OnSelectedIndexChanged;
        }

        private void OnSelectedIndexChanged(object sender, EventArgs e) => SelectedIndexChanged?.Invoke(sender, e);
    }

    public class CheckBoxArray : ControlArray<CheckBox>
    {
        public CheckBoxArray() { }
        public CheckBoxArray(IContainer container) : base(container) { }

        public event EventHandler CheckedChanged;
        public event EventHandler CheckStateChanged;

        protected override void HookUpEvents(CheckBox item)
        {
            base.HookUpEvents(item);
            item.CheckedChanged += OnCheckedChanged;
            item.CheckStateChanged += OnCheckStateChanged;
        }

        protected override void UnhookEvents(CheckBox item)
        {
            base.UnhookEvents(item);
            item.CheckedChanged -= OnCheckedChanged;
            item.CheckStateChanged -= OnCheckStateChanged;
        }

        private void OnCheckedChanged(object sender, EventArgs e) => CheckedChanged?.Invoke(sender, e);
        private void OnCheckStateChanged(object sender, EventArgs e) => CheckStateChanged?.Invoke(sender, e);
    }

    public class RadioButtonArray : ControlArray<RadioButton>
    {
        public RadioButtonArray() { }
        public RadioButtonArray(IContainer container) : base(container) { }

        public event EventHandler CheckedChanged;

        protected override void HookUpEvents(RadioButton item)
        {
            base.HookUpEvents(item);
            item.CheckedChanged += OnCheckedChanged;
        }

        protected override void UnhookEvents(RadioButton item)
        {
            base.UnhookEvents(item);
            item.CheckedChanged -= OnCheckedChanged;
        }

        private void OnCheckedChanged(object sender, EventArgs e) => CheckedChanged?.Invoke(sender, e);
    }

    /// <summary>Menu items are components, not controls: only indexing and Click.</summary>
    public class ToolStripMenuItemArray : BaseControlArray<ToolStripMenuItem>
    {
        public ToolStripMenuItemArray() { }
        public ToolStripMenuItemArray(IContainer container) : base(container) { }

        public event EventHandler Click;

        protected override void HookUpEvents(ToolStripMenuItem item) => item.Click += OnClick;

        protected override void UnhookEvents(ToolStripMenuItem item) => item.Click -= OnClick;

        private void OnClick(object sender, EventArgs e) => Click?.Invoke(sender, e);
    }
}
