/*
 * Carries login credentials. Newtonsoft serializes its public properties, so the login JSON has
 * Usuario and Password keys.
 */
namespace Biblioteca
{
    public class _Usuario
    {
        string userName;
        string password;

        public _Usuario()
        {
        }

        public _Usuario(string userName, string password)
        {
            this.userName = userName;
            this.password = password;
        }

        public string Usuario { get => userName; set => userName = value; }
        public string Password { get => password; set => password = value; }
    }
}
