' TEMPORARY SCAFFOLD, not part of the program: each class below stands for a form that is not in the build yet,
' so that FrmMain (which opens them all) compiles meanwhile. Whoever brings the real form into the build deletes
' its class here in the same change. This file goes when it is empty.
