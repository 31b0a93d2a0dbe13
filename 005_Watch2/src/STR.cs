/*
 * Holds one string table per language and a shared selection, STRINGS, which the rest of the
 * program indexes with the integer constants below. SelectLanguage picks a table by its position
 * in kielet, and SelectLanguageByID picks one by the numeric ID at the same position in kieli_idt.
 * STRINGS stays null until one of them succeeds, so a selection must come before any lookup.
 */
namespace Watch2
{
    class STR
    {
        //const names for all strings
        public const int LANGUAGE_NAME  = 0;
        public const int NOT_CONNECTED = 1;
        public const int CONNECTED = 2;
        public const int LANGUAGE = 3;
        public const int REFRESH = 4;
        public const int EXIT = 5;
        public const int RESTART = 6;
        public const int REBOOT = 7;
        public const int SHUTDOWN = 8;
        public const int UPDATE = 9;

		/// <summary>
		/// Set only by the two Select methods; readers see whichever table was chosen last.
		/// </summary>
		public static string[] STRINGS;

        /// <summary>
        /// There is no range check: an index outside 0..5 throws IndexOutOfRangeException.
        /// </summary>
        public static void SelectLanguage(int i)
        {
            STR.STRINGS = (string[])kielet[i];
        }

        /// <summary>
        /// Every ID is scanned. An ID missing from kieli_idt leaves STRINGS unchanged, which is
        /// null if nothing was chosen before. For example, ID 3 matches position 2 and selects fr.
        /// </summary>
        public static void SelectLanguageByID(int i)
        {
            for (int c = 0; c < kieli_idt.Length; c++)
            {
                if (i == kieli_idt[c])
                {
                    STR.STRINGS = (string[])kielet[c];
                }
            }
        }

        private static string[] en = new string[] {
                "English",
                    "MSU Not connected. Searching for MSU...",
                    "MSU Connection Ok.",
                    "Language",
                    "Refresh",
                    "Exit",
                    "Restart MSU",
                    "Reboot MSU",
                    "Shutdown MSU",
                    "Update"
        };
        
		private static string[] fi = new string[] {
            "Suomi",
			"Ei yhtettä MSU:n. Etsitään MSU:a...",
			"MSU yhteys OK.",
			"Kieli",
			"Päivitä",
			"Sulje",
			"Uudelleen käynnistä MSU ohjelmisto",
			"Uudelleen käynnistä MSU",
			"Sammuta MSU",
			"Update"
		};
		
		private static string[] fr = new string[] {
            "Français",
			"MSU : Non connecté. Recherche du MSU…",
			"MSU : Connexion OK",
			"Langue",
			"Réviser",
			"Sortie",
			"Repartir MSU",
			"Redémarrage MSU",
			"Shutdown MSU",
			"Update"
		};
		
		private static string[] de = new string[] {
            "Deutsch",
			"MSU nicht verbunden. Suche nach MSU…",
			"MSU erfolgreich verbunden",
			"Sprache",
			"Aktualisieren",
			"Beenden",
			"MSU Neustart",
			"MSU Neustart",
			"Shutdown MSU",
			"Update"
		};
		
		private static string[] zn = new string[] {
            "简体中文",
			"MSU未连接，查找MSU中",
			"MSU连接成功",
			"语言",
			"更新",
			"退出",
			"重新启动MSU",
			"重新启动MSU",
			"Shutdown MSU",
			"Update"
		};
		
		private static string[] ar = new string[] {
            "العربية",
			"وحدة تخزين الوسائط غير متصلة. جاري عملية البحث عن وحدة تخزين الوسائط",
			"الاتصال بوحدة تخزين الوسائط يعمل",
			"اللغة",
			"انعاش",
			"خروج",
			"اعادة تشغيل وحدة تخزين الوسائط",
			"اعادة اقلاع وحدة تخزين الوسائط",
			"Shutdown MSU",
			"Update"
		};

        /// <summary>
        /// Static initializers run in textual order, so this must stay below the six tables; placed
        /// above them, it would hold nulls.
        /// </summary>
        public static object[] kielet = new object[] { en, fi, fr, de, zn, ar };
        /// <summary>
        /// Parallel to kielet: kieli_idt[c] is the ID of kielet[c], so ID 15 selects zn. A new
        /// language must be appended to both arrays at the same position.
        /// </summary>
        public static int[] kieli_idt = new int[] { 1, 7, 3, 2, 15, 19 };
    }
}
