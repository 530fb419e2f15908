/*
 * One pattern splits an OPTIONS line into an option name and a value. The # lines are pattern
 * comments under IgnorePatternWhitespace.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class Options
    {
        /// <summary>
        /// "autologout.telnet.timeout 60 (value might be overwritten in takeover)" gives option
        /// autologout.telnet.timeout and value 60, and the optional group takes the note in
        /// parentheses. A value containing spaces keeps only its first word.
        /// </summary>
        public static readonly Regex OptionsMatcher = new Regex(
@"# Test data: http://asupdata.example/asupdw/asupEmails/20090101/AE200901015/OPTIONS
            #===== OPTIONS =====
            #auditlog.enable              on         (value might be overwritten in takeover)
            #auditlog.max_file_size       10000000   (value might be overwritten in takeover)
            #autologout.console.enable    on         (value might be overwritten in takeover)
            #autologout.console.timeout   60         (value might be overwritten in takeover)
            #autologout.telnet.enable     on         (value might be overwritten in takeover)
            #autologout.telnet.timeout    60         (value might be overwritten in takeover)
            #autosupport.cifs.verbose     off        
            #autosupport.content          complete   
            #autosupport.doit             FCP SRAM DUMP 
            #autosupport.enable           on         
            #autosupport.from             filer01@mail.example 
            
            (?<option>[^=]\S+)
            \s*(?<value>[^=\s]\S*)
            (\s*\((\S+\s)+\S+\))?", RegexOptions.IgnorePatternWhitespace);
    }
}
