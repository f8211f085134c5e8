/*
 * The library's example: prints what Info reports, creates the integer variable that the first
 * argument names, prints each new value through its Changed event and sets it to the second
 * argument. Run as "EdelweissFound 42" beside a running KARL, it plays the part of HANS.
 */
using System;
using beWISE;

static class Program
{
	static void Main(string[] args)
	{
		Info info = new Info();
		Console.WriteLine("Product: " + info.beWISE_ProductName() + ", id " + info.beWISE_ProductId());
		Console.WriteLine("beWISE version: " + info.beWISE_Version() + ", core version: " + info.Core_Version());
		string configName = "";
		string config = info.Config(ref configName);
		Console.WriteLine("Config " + configName + ": " + config);
		
		var_INTEGER variable = new Functions().New_var_INTEGER(args[0]);
		variable.Changed += delegate { Console.WriteLine(args[0] + " = " + variable.Value); };
		variable.Value = int.Parse(args[1]);
	}
}
