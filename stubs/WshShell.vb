' Stand-in for Windows Script Host's WScript.Shell (COM), which this machine lacks.
