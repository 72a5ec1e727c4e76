#!/bin/sh
# Stand-in for the installation's impre.bat, which sends Texto.txt of the print folder (ArqImp.Prn) to
# the printer: here the paper is Papel.txt of the run folder (the current folder, where Shell runs it).
pasta=$(head -n 1 ArqImp.Prn | tr -d '\r' | tr '\\' /)
cat "${pasta:-.}/Texto.txt" >> Papel.txt
