// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit.
using System;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemButtonEdit : RepositoryItemTextEdit
    {
        public DevExpress.XtraEditors.Controls.EditorButtonCollection Buttons { get; } = new DevExpress.XtraEditors.Controls.EditorButtonCollection();
        /// <summary>A new button editor's settings hold one button (the kinds derived from it bring their own).</summary>
        public RepositoryItemButtonEdit() { if (GetType() == typeof(RepositoryItemButtonEdit)) Buttons.Add(new DevExpress.XtraEditors.Controls.EditorButton()); }
        public TextEditStyles TextEditStyle { get; set; }
        public BorderStyles ButtonsStyle { get; set; }
        public event ButtonPressedEventHandler ButtonClick;
        /// <summary>Raised when a button is pressed, before ButtonClick.</summary>
        public event ButtonPressedEventHandler ButtonPressed;
        /// <summary>A button editor with these buttons; a click of one is a click of these settings' button.</summary>
        public override BaseEdit CreateEditor()
        {
            if (GetType() != typeof(RepositoryItemButtonEdit)) return base.CreateEditor();
            var e = new ButtonEdit();
            e.Properties.Buttons.Clear();
            foreach (var b in Buttons) e.Properties.Buttons.Add(b);
            e.ButtonClick += (s, a) => RaiseButtonClick(s, a.Button);
            return e;
        }
        /// <summary>Raises ButtonPressed and ButtonClick for one of the buttons (what a click on it does).</summary>
        public void RaiseButtonClick(object sender, EditorButton button) { ButtonPressed?.Invoke(sender, new ButtonPressedEventArgs(button)); ButtonClick?.Invoke(sender, new ButtonPressedEventArgs(button)); }
    }
}
