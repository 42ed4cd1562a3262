using System;
using System.Text;

// Example caller of CadUtils.CadCypher: encrypts a text with a password, then decrypts it.
// Usage: CadUtilsExample <texto> <senha>
static class Program
{
    static int Main(string[] args)
    {
        if (args.Length != 2)
        {
            Console.WriteLine("uso: CadUtilsExample <texto> <senha>");
            return 2;
        }
        var cypher = new CadUtils.CadCypher();
        string cifrado = cypher.Cifra(args[0], args[1]);
        Console.WriteLine("cifrado (hex): " + BitConverter.ToString(Encoding.Default.GetBytes(cifrado)).Replace("-", ""));
        Console.WriteLine("decifrado: " + cypher.Decifra(cifrado, args[1]));
        return 0;
    }
}
