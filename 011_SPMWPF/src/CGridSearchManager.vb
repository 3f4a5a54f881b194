Imports PeldeRex
