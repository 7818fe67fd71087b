' Replaces Windows dial-up (rasapi32.dll): the work is in rasapi32.c, built into librasapi32.so by
' this project and copied beside every program that references it.
<Assembly: System.Reflection.AssemblyDescription("Stand-in for Windows dial-up (rasapi32.dll)")>
