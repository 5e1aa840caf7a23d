// Stand-in for the Ctl3d push-button library, which no registry serves. It holds only the members that
// the program and valdeRo use: the caption and bottom texts drawn on the button, the three fonts that the
// resize library looks up by name, and the components field that valdeRo assigns.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Ctl3d
{
	public class Ctl3dPushButton : Button
	{
		protected IContainer components;
		private readonly TextDescr _caption;
		private readonly TextDescr _cb;

		public Ctl3dPushButton()
		{
			_caption = new TextDescr(this, true);
			_cb = new TextDescr(this, false);
			FontCaption = Font;
			FontCenterTop = Font;
			FontCenterBottom = Font;
		}

		// The caption is the button's own Text, so what an edit writes here is what the program saves.
		public TextDescr TextDescrCaption { get { return _caption; } }
		public TextDescr TextDescrCB { get { return _cb; } }
		public Font FontCaption { get; set; }
		public Font FontCenterTop { get; set; }
		public Font FontCenterBottom { get; set; }

		protected override void OnPaint(PaintEventArgs e)
		{
			e.Graphics.Clear(BackColor);
			ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, Border3DStyle.Raised);
			using (var brush = new SolidBrush(ForeColor))
			{
				var middle = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center };
				e.Graphics.DrawString(Text, FontCaption, brush, ClientRectangle, middle);
				var bottom = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Far };
				e.Graphics.DrawString(_cb.Text, FontCenterBottom, brush, ClientRectangle, bottom);
			}
		}

		public class TextDescr
		{
			private readonly Ctl3dPushButton _owner;
			private readonly bool _isCaption;
			private string _text = "";

			internal TextDescr(Ctl3dPushButton owner, bool isCaption)
			{
				_owner = owner;
				_isCaption = isCaption;
			}

			public string Text
			{
				get { return _isCaption ? _owner.Text : _text; }
				set
				{
					if (_isCaption) _owner.Text = value; else _text = value ?? "";
					_owner.Invalidate();
				}
			}
		}
	}
}
