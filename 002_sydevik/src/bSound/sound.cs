using System;
using System.IO;
using System.Media;
using System.Runtime.InteropServices;
using System.Threading;

namespace sydevik.bSound
{
	/// <summary>
	/// plays .wav files; a missing file or a machine without a sound device leaves the program running
	/// </summary>
	public class sound
	{
		/// <param name="fileName">path of the .wav file, relative to the current folder; \ separates folders</param>
		/// <param name="loop">play the sound again and again</param>
		/// <param name="wait">return only when the sound has been played</param>
		public static void PlaySound(string fileName, bool loop, bool wait)
		{
			string path = Path.GetFullPath(fileName.Replace('\\', Path.DirectorySeparatorChar));
			if (!File.Exists(path) || !s_hasDevice)
			{
				return;
			}
			if (wait)
			{
				play(path, loop);
				return;
			}
			Thread player = new Thread(() => play(path, loop));
			player.IsBackground = true;
			player.Start();
		}

		// Mono plays through ALSA's default device; without one its SoundPlayer spins for ever
		private static readonly bool s_hasDevice = hasDevice();

		private static bool hasDevice()
		{
			if (Environment.OSVersion.Platform != PlatformID.Unix)
			{
				return true;
			}
			try
			{
				IntPtr handle;
				if (snd_pcm_open(out handle, "default", 0, 1) < 0)
				{
					return false;
				}
				snd_pcm_close(handle);
				return true;
			}
			catch (Exception)
			{
				// no ALSA library
				return false;
			}
		}

		[DllImport("libasound.so.2")]
		private static extern int snd_pcm_open(out IntPtr handle, string name, int stream, int mode);

		[DllImport("libasound.so.2")]
		private static extern int snd_pcm_close(IntPtr handle);

		private static void play(string path, bool loop)
		{
			try
			{
				SoundPlayer player = new SoundPlayer(path);
				do
				{
					player.PlaySync();
				} while (loop);
			}
			catch (Exception)
			{
				// no sound device
			}
		}
	}
}
