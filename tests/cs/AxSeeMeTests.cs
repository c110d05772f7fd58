// The character control: AxSeeMe's wrapper drives the control it hosts (off Windows the stand-in
// host of stubs/ActiveX creates it).
using System.IO;
using System.Windows.Forms;
using AxSeeMe;
using Xunit;

namespace CsTests
{
	public class AxSeeMeTests
	{
		[Fact]
		public void OnAShownFormTheCharacterLoadsAndSpeaks()
		{
			// GetTempFileName creates the file, so the existence check in loadRobo passes.
			string file = Path.GetTempFileName();
			using (var form = new Form())
			{
				var robo = new AxRoboMatic();
				form.Controls.Add(robo);
				// Showing the form creates the handle, and only then does the host create the
				// control and AttachInterfaces set ocx.
				form.Show();
				robo.RoboName = file;
				robo.loadRobo();
				robo.ConvertTTS = "HELLO";
				robo.SpeakRobo();
				// The control object itself holds the values set through the wrapper.
				var ocx = (SeeMe._RoboMatic)robo.GetOcx();
				Assert.Equal(file, ocx.RoboName);
				Assert.Equal("HELLO", ocx.ConvertTTS);
			}
		}

		[Fact]
		public void BeforeItsHandleExistsEveryMemberThrows()
		{
			// With no form and no handle, ocx stays null, so each wrapper member throws.
			var robo = new AxRoboMatic();
			Assert.Throws<ActiveX.AxHost.InvalidActiveXStateException>(() => robo.RoboName = "a");
			Assert.Throws<ActiveX.AxHost.InvalidActiveXStateException>(() => robo.ConvertTTS);
			Assert.Throws<ActiveX.AxHost.InvalidActiveXStateException>(() => robo.loadRobo());
			Assert.Throws<ActiveX.AxHost.InvalidActiveXStateException>(() => robo.SpeakRobo());
		}
	}
}
