// Stand-in for the TextBoxValidate library's TextBoxValidator (a validating TextBox).
using System;
using System.Drawing;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace TextBoxValidate
{
	/// <summary>
	/// A TextBox that shows the error colours while its text fails Validation (or is empty when Required).
	/// </summary>
	public class TextBoxValidator : TextBox
	{
		/// <summary>
		/// Every property setter and every text change rerun CheckText, which saves the normal
		/// colours only when the error state begins and puts them back when it ends.
		/// </summary>
		private Color errorBackColor = Color.Red;
		private Color errorForeColor = Color.White;
		private bool required;
		private string validation = "";
		private bool showingError;
		private Color normalBackColor;
		private Color normalForeColor;

		public Color ErrorBackColor
		{
			get { return errorBackColor; }
			set { errorBackColor = value; CheckText(); }
		}

		public Color ErrorForeColor
		{
			get { return errorForeColor; }
			set { errorForeColor = value; CheckText(); }
		}

		public bool Required
		{
			get { return required; }
			set { required = value; CheckText(); }
		}

		public string Validation
		{
			get { return validation; }
			set { validation = value ?? ""; CheckText(); }
		}

		protected override void OnTextChanged(EventArgs e)
		{
			CheckText();
			base.OnTextChanged(e);
		}

		private void CheckText()
		{
			bool bad = (required && Text.Length == 0) || (validation.Length > 0 && !Regex.IsMatch(Text, validation));
			if (bad)
			{
				if (!showingError)
				{
					normalBackColor = BackColor;
					normalForeColor = ForeColor;
					showingError = true;
				}
				BackColor = errorBackColor;
				ForeColor = errorForeColor;
			}
			else if (showingError)
			{
				showingError = false;
				BackColor = normalBackColor;
				ForeColor = normalForeColor;
			}
		}
	}
}
