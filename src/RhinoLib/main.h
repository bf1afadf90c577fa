/* Rhino board: ATmega16 at 16 MHz. Included first by every Quick C program. */
#ifndef MAIN_H
#define MAIN_H
#ifndef F_CPU
#define F_CPU 16000000UL
#endif
#include <avr/io.h>
#endif
