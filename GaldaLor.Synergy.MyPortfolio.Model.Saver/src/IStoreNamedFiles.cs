/*
 * Saves, lists and checks for files by name, holding their contents as raw bytes, with an isBackup
 * flag choosing between ordinary and backup copies.
 */
using System;
using System.Collections.Generic;

namespace GaldaLor.Synergy.MyPortfolio.Model.Saver
{
    public interface IStoreNamedFiles
    {
        void SaveToFile(string fileName, Byte[] contents, bool isBackup);
        /// <summary>
        /// Unlike the other members, reading takes no backup flag.
        /// </summary>
        Byte[] LoadFromFile(string fileName);
        IEnumerable<string> GetFileNames(bool isBackup);
        bool HasFileNamed(String fileName, Boolean isBackup);
    }
}
