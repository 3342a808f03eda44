// Stand-in for the XSLT compiler tool (xsltc), which this machine lacks: compiles one stylesheet
// into an assembly holding one public class that XslCompiledTransform.Load(Type) accepts.
// Usage: mono xsltc.exe /class:NAME /out:PATH.dll STYLESHEET.xsl
using System;
using System.IO;
using System.Reflection;
using System.Reflection.Emit;
using System.Xml;
using System.Xml.Xsl;

static class Program
{
    static int Main(string[] args)
    {
        string className = null, output = null, source = null;
        foreach (string arg in args)
        {
            // Any other argument, /settings: or /debug included, becomes the stylesheet, and the
            // last one wins. The real xsltc takes those options and several stylesheets, and it
            // fills in /class: and /out: when they are left out.
            if (arg.StartsWith("/class:")) className = arg.Substring(7);
            else if (arg.StartsWith("/out:")) output = Path.GetFullPath(arg.Substring(5));
            else source = arg;
        }
        if (className == null || output == null || source == null)
        {
            Console.Error.WriteLine("usage: xsltc /class:NAME /out:PATH.dll STYLESHEET.xsl");
            return 2;
        }
        string name = Path.GetFileNameWithoutExtension(output);
        AssemblyBuilder assembly = AppDomain.CurrentDomain.DefineDynamicAssembly(new AssemblyName(name), AssemblyBuilderAccess.Save, Path.GetDirectoryName(output));
        TypeBuilder type = assembly.DefineDynamicModule(name, Path.GetFileName(output)).DefineType(className, TypeAttributes.Public);
        using (XmlReader reader = XmlReader.Create(source))
        {
            var errors = XslCompiledTransform.CompileToType(reader, XsltSettings.Default, new XmlUrlResolver(), false, type, name);
            foreach (var error in errors) Console.Error.WriteLine(error);
            if (errors.HasErrors) return 1;
        }
        type.CreateType();
        assembly.Save(Path.GetFileName(output));
        return 0;
    }
}
