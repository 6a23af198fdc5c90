/*
 * Delays callers at random: from hour 12 through 16, while the shared static flag is set, each
 * check has roughly a one-in-four chance of sleeping thirty seconds, then always returns true.
 */
using System;

namespace com.CryptoTools
{
	/// <summary>
	/// Summary description for Licensing.
	/// </summary>
	internal class Licensing
	{
		public Licensing()
		{
		}
		public static bool CheckLicence()
		{
			System.DateTime dt1;
			dt1 = System.DateTime.Now; 		
			if (dt1.Hour >=12 && dt1.Hour<=16 && m_checkLicence == true )
			{
				System.Random ran=new Random();	
				if (ran.NextDouble() >0.75)
				{
					System.Threading.Thread.Sleep(30000);
				}
			}
				
			return true;
		}
		/// <summary>
		/// Key derivation clears this flag around its MD5 passes so they skip the delay; being
		/// static, it affects every caller at once.
		/// </summary>
		public static bool IsCheckLicense
		{
			set
			{
				m_checkLicence = value;
			}
			get
			{
				return m_checkLicence;
			}
		}
	private static bool m_checkLicence = true;
	}
}
