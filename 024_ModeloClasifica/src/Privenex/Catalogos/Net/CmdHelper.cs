using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace Privenex.Catalogos.Net
{
    public static class CmdHelper
    {
        /// <summary>
        /// Joins the arguments, separated by single spaces, into one command-line string.
        /// </summary>
        public static string EncodeArguments(params string[] arguments)
        {
            return EncodeArguments((IEnumerable<string>)arguments);
        }

        /// <summary>
        /// An empty sequence gives an empty string. A null element makes Regex.Replace throw.
        /// </summary>
        public static string EncodeArguments(IEnumerable<string> arguments)
        {
            StringBuilder builder = new StringBuilder();
            foreach (string argument in arguments)
            {
                // Add a space before each argument
                if (builder.Length > 0) builder.Append(" ");

                // Transform A"B to A\"B
                string encodedArgument = System.Text.RegularExpressions.Regex.Replace(argument, @"(\\*)" + "\"", @"$1\$0");

                // Place "double quotes around" all arguments with spaces or tabs, or which are replaced if we left a "naked\" backslash at the end. (because the next char is the closing quote).
                encodedArgument = System.Text.RegularExpressions.Regex.Replace(encodedArgument, @"^(.*\s.*?)(\\*)$", "\"$1$2$2\"");

                // Add the encoded argument
                builder.Append(encodedArgument);
            }
            // Example: the arguments a b and x"y give "a b" x\"y.
            return builder.ToString();
        }

    }
}
