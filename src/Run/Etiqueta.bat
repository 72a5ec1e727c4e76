#!/bin/sh
# Stand-in for the installation's Etiqueta.bat, which sends Etiqueta.txt of the print folder (ArqImp.Prn)
# to the label printer: here the paper is Papel.txt of the run folder (the current folder).
pasta=$(head -n 1 ArqImp.Prn | tr -d '\r' | tr '\\' /)
cat "${pasta:-.}/Etiqueta.txt" >> Papel.txt
