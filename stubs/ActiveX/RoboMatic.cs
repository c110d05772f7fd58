// Stand-in for the character control (CLSID 025e57da-43ea-4bb1-97c6-206eb6e4f668) that the
// AxSeeMe wrapper hosts: the animated character's renderer and speaker. Plain: it keeps the
// character file's name and the text to speak, loadRobo checks that the character file exists
// (its name in any case, as on Windows), and SpeakRobo speaks nothing.
using System;
using System.IO;
using System.Runtime.InteropServices;

namespace ActiveX
{
	[Guid("025e57da-43ea-4bb1-97c6-206eb6e4f668")]
	[ClassInterface(ClassInterfaceType.None)]
	public class RoboMatic : SeeMe._RoboMatic
	{
		public string RoboName { get; set; }

		public string ConvertTTS { get; set; }

		public void loadRobo()
		{
			// Windows paths, whose file names ignore case.
			string name = RoboName.Replace('\\', '/');
			string folder = Path.GetDirectoryName(name);
			if (!Directory.Exists(folder) || !Array.Exists(Directory.GetFiles(folder), f => string.Equals(f, name, StringComparison.OrdinalIgnoreCase)))
			{
				throw new FileNotFoundException("No character file", RoboName);
			}
		}

		public void SpeakRobo() { }

		// The interface's reserved slots: C# skips them, but Mono fails to load a class that leaves them
		// unfilled.
		public virtual void _VtblGap7_482() { }
	}
}
