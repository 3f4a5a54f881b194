Imports System.Windows
Imports PeldeRex
