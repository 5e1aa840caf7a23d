/*
 * Lets a user retitle a push button in place: a right mouse press shows an embedded text box
 * filled from TextDescrCaption, and when that box loses focus its text is written back and the box
 * is hidden again.
 */
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;
using Ctl3d;

namespace valdeRo
{
	public class valdeRo:Ctl3dPushButton 
	{
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
		}
		#region Fusion control
		public valdeRo()
		{
			_tb=new TextBox ();
			components = null;

			Controls.Add(_tb);
			_tb.Visible=false;
			// Losing focus is the only path that commits the edited text and hides the box.
			_tb.LostFocus+=new System.EventHandler(this.EndEdit);
			_tb.BackColor=SystemColors.ButtonFace;
		}
		#endregion

		#region Dispose
		private TextBox _tb;
		private void EndEdit(object sender, System.EventArgs e)
		{
			TextDescrCaption.Text=_tb.Text;
			_tb.Visible=false;
		}
		protected override void OnMouseDown(MouseEventArgs e)
		{
			if (e.Button==MouseButtons.Right)
			{
				_tb.Visible=true;
				_tb.Focus();
				_tb.Font=new Font(FontCaption.FontFamily,FontCaption.Size);
				_tb.BorderStyle=BorderStyle.Fixed3D;
				_tb.MaxLength=20;
				// Centers the box vertically; for example, Height 40 and a box height of 20 give
				// Top 10.
				_tb.Top=Height/2-_tb.Height/2;
				_tb.Text=TextDescrCaption.Text;
			}
			base.OnMouseDown (e);
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing && components != null )
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}
		#endregion

	}
}
