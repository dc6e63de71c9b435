// Stand-in for the DotNetWidgets library's DotNetMenuProvider (menu styling component).
namespace DotNetWidgets
{
	/// <summary>
	/// The program only declares this component; nothing on it is called.
	/// </summary>
	public class DotNetMenuProvider : System.ComponentModel.Component
	{
	}
}
