using System;
using System.Runtime.InteropServices;
using System.Threading;

namespace Sounder
{
	public class Sound
	{
		[DllImport("winmm.dll")]
		private static extern void PlaySound(string pszSound, IntPtr hModule, int fdwSound);

		static int cnt_plays=0;

		string itsWav;
		Thread itsThread;
		private Sound()
		{
		}

		private void Start(string wav)
		{
			itsWav= wav;
			itsThread= new Thread(new ThreadStart(threadFunc));
			itsThread.Start();
		}

		private void threadFunc()
		{
			// Without SND_ASYNC this call blocks until the file finishes, so the counter drops
			// only after playback ends.
			PlaySound(itsWav, IntPtr.Zero, 0x00020000); // SND_FILENAME
			Interlocked.Decrement(ref cnt_plays);
		}

		public static void Play(string wav)
		{
			// At most four sounds run at once: the check allows entry while the counter is 0
			// through 3, so a fifth is dropped.
			if (cnt_plays>3)
				return;
			Interlocked.Increment(ref cnt_plays);
			Sound s= new Sound();
			s.Start(wav);
		}
	}
}
