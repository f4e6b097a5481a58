// Stand-in for the VB6 compatibility library's control arrays (Microsoft.VisualBasic.Compatibility.VB6), which can't be had here.
// Only what the parts call: New(IContainer), SetIndex, GetIndex, Item(index), BeginInit/EndInit and the element events,
// each raised with the element as sender.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
    public abstract class BaseControlArray : Component, ISupportInitialize
    {
        readonly SortedList<short, Control> items = new SortedList<short, Control>();
        readonly Dictionary<Control, short> indexes = new Dictionary<Control, short>();

        protected BaseControlArray() { }
        protected BaseControlArray(IContainer container) { container?.Add(this); }

        public event EventHandler Click, Enter, Leave, CheckedChanged;
        public event MouseEventHandler MouseDown, MouseUp;
        public event KeyPressEventHandler KeyPress;
        public event CancelEventHandler Validating;

        public void BeginInit() { }
        public void EndInit() { }

        public void SetIndex(Control control, short index)
        {
            if (indexes.TryGetValue(control, out short old)) items.Remove(old);
            else
            {
                control.Click += (s, e) => Click?.Invoke(s, e);
                control.Enter += (s, e) => Enter?.Invoke(s, e);
                control.Leave += (s, e) => Leave?.Invoke(s, e);
                control.MouseDown += (s, e) => MouseDown?.Invoke(s, e);
                control.MouseUp += (s, e) => MouseUp?.Invoke(s, e);
                control.KeyPress += (s, e) => KeyPress?.Invoke(s, e);
                control.Validating += (s, e) => Validating?.Invoke(s, e);
                if (control is RadioButton radio) radio.CheckedChanged += (s, e) => CheckedChanged?.Invoke(s, e);
                if (control is CheckBox check) check.CheckedChanged += (s, e) => CheckedChanged?.Invoke(s, e);
            }
            indexes[control] = index;
            items[index] = control;
        }

        public short GetIndex(Control control) => indexes[control];

        public int Count => items.Count;

        protected Control GetItem(short index) => items[index];
    }

    public class ButtonArray : BaseControlArray
    {
        public ButtonArray() { }
        public ButtonArray(IContainer container) : base(container) { }
        public Button this[short index] => (Button)GetItem(index);
    }

    public class TextBoxArray : BaseControlArray
    {
        public TextBoxArray() { }
        public TextBoxArray(IContainer container) : base(container) { }
        public TextBox this[short index] => (TextBox)GetItem(index);
    }

    public class LabelArray : BaseControlArray
    {
        public LabelArray() { }
        public LabelArray(IContainer container) : base(container) { }
        public Label this[short index] => (Label)GetItem(index);
    }

    public class GroupBoxArray : BaseControlArray
    {
        public GroupBoxArray() { }
        public GroupBoxArray(IContainer container) : base(container) { }
        public GroupBox this[short index] => (GroupBox)GetItem(index);
    }

    public class RadioButtonArray : BaseControlArray
    {
        public RadioButtonArray() { }
        public RadioButtonArray(IContainer container) : base(container) { }
        public RadioButton this[short index] => (RadioButton)GetItem(index);
    }
}
