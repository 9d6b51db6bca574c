using System;

namespace Zalktis_C.Models
{
    /// <summary>
    /// Flat record of one error event together with the application, machine and environment
    /// details collected with it.
    /// </summary>
    internal class ExceptionData
    {
        private DateTime _datums;
        private string _app;
        private string _appVersion;
        private DateTime _appDate;
        private int _exType;
        private string _exSource;
        private string _exMethod;
        private string _exStackTrace;
        private string _exInnerExcep;
        private string _exMessage;
        private string _userMessage;
        private string _machineName;
        private string _userName;
        private int _licInfo1;
        private int _licInfo2;
        private string _licInfo3;
        private string _osName;
        private string _releaseID;
        private string _monSize;
        private string _appPath;
        private string _pathDB;
        private string _pathDBType;
        private string _numericFormat;
        private string _machineID;
        private string _ip;

        /// <summary>
        /// Kad noticis kluda
        /// </summary>
        public DateTime Datums { get => _datums; set => _datums = value; }

        /// <summary>
        /// Sakuma fails kur notiks kluda
        /// </summary>
        public string App { get => _app; set => _app = value; }

        /// <summary>
        /// Saknuma faila version
        /// </summary>
        public string AppVersion { get => _appVersion; set => _appVersion = value; }

        /// <summary>
        /// Sakuma faila datums
        /// </summary>
        public DateTime AppDate { get => _appDate; set => _appDate = value; }

        /// <summary>
        /// Kludas tips
        /// </summary>
        public int ExType { get => _exType; set => _exType = value; }

        /// <summary>
        /// Kludas provokatora faila nosaukums
        /// </summary>
        public string ExSource { get => _exSource; set => _exSource = value; }

        /// <summary>
        /// Kludas iespejamais avots (metode)
        /// </summary>
        public string ExMethod { get => _exMethod; set => _exMethod = value; }

        /// <summary>
        /// Kludas notikuma steks
        /// </summary>
        public string ExStackTrace { get => _exStackTrace; set => _exStackTrace = value; }

        /// <summary>
        /// Inner exception of the reported error, kept as text.
        /// </summary>
        public string ExInnerExcep { get => _exInnerExcep; set => _exInnerExcep = value; }

        /// <summary>
        /// Kludas apraksts
        /// </summary>
        public string ExMessage { get => _exMessage; set => _exMessage = value; }

        /// <summary>
        /// Cilveka saprotams kludas apraksts
        /// </summary>
        public string UserMessage { get => _userMessage; set => _userMessage = value; }

        /// <summary>
        /// Datora nosaukums
        /// </summary>
        public string MachineName { get => _machineName; set => _machineName = value; }

        /// <summary>
        /// Lietotajvards
        /// </summary>
        public string UserName { get => _userName; set => _userName = value; }

        /// <summary>
        /// Meaning of the lic values is not given here; they are kept as received.
        /// </summary>
        public int LicInfo1 { get => _licInfo1; set => _licInfo1 = value; }

        public int LicInfo2 { get => _licInfo2; set => _licInfo2 = value; }

        /// <summary>
        /// Lower-case name unlike the other properties; anything binding by name must match it
        /// exactly.
        /// </summary>
        public string licInfo3 { get => _licInfo3; set => _licInfo3 = value; }

        /// <summary>
        /// Operetajsistemas nosaukums
        /// </summary>
        public string OsName { get => _osName; set => _osName = value; }

        /// <summary>
        /// Operetajsistemas verisja
        /// </summary>
        public string ReleaseID { get => _releaseID; set => _releaseID = value; }

        /// <summary>
        /// Ekrana izmers
        /// </summary>
        public string MonSize { get => _monSize; set => _monSize = value; }

        /// <summary>
        /// Sakuma faila atrasanas vieta
        /// </summary>
        public string AppPath { get => _appPath; set => _appPath = value; }

        /// <summary>
        /// DB atrasanas vieta
        /// </summary>
        public string PathDB { get => _pathDB; set => _pathDB = value; }

        /// <summary>
        /// DB tips
        /// </summary>
        public string PathDBType { get => _pathDBType; set => _pathDBType = value; }

        /// <summary>
        /// Aprekina formata
        /// </summary>
        public string NumericFormat { get => _numericFormat; set => _numericFormat = value; }

        /// <summary>
        /// Datora Machine GUID
        /// </summary>
        public string MachineID { get => _machineID; set => _machineID = value; }

        /// <summary>
        /// Datora klienta iekarta IP
        /// </summary>
        public string IP { get => _ip; set => _ip = value; }
    }
}
