' The C# forms of 015 (CybenixCSharpForms.csproj: frmbrow6, frmSKweb) use Master.frm and
' frmExtendNivagiting.ExBrowser1, which are Friend here.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("CybenixCSharpForms")>
