/* Steppers driven in full steps. Stepper1 on the L293D: coil A on PD4/PD5 (enable PB3), coil B on
   PD6/PD3 (enable PD7). Stepper2 on PC4 to PC7. Built for STEPPERS 2 (Stepper1 module) or 1
   (Stepper2 module). */
#include "main.h"
#include <util/delay.h>

static unsigned int steps_per_rev = 200;
static unsigned char phase1;
static const unsigned char sequence[4] = {0x01, 0x04, 0x02, 0x08};

static void stepper1_out(void)
{
	unsigned char s = sequence[phase1 & 3];
	PORTD &= ~((1 << PD3) | (1 << PD4) | (1 << PD5) | (1 << PD6));
	if (s & 0x01) PORTD |= (1 << PD4);
	if (s & 0x02) PORTD |= (1 << PD5);
	if (s & 0x04) PORTD |= (1 << PD6);
	if (s & 0x08) PORTD |= (1 << PD3);
}

/* The wait between steps for the speed in revolutions per minute. */
static void step_wait(unsigned int rpm)
{
	unsigned long us = 60000000UL / ((unsigned long)(rpm ? rpm : 1) * steps_per_rev);
	while (us >= 100) {
		_delay_us(100);
		us -= 100;
	}
}

void STEPINIT(unsigned int steps)
{
	steps_per_rev = steps ? steps : 200;
	DDRB |= (1 << PB3);
	PORTB |= (1 << PB3);
	DDRD |= (1 << PD3) | (1 << PD4) | (1 << PD5) | (1 << PD6) | (1 << PD7);
	PORTD |= (1 << PD7);
	stepper1_out();
#if STEPPERS == 2
	DDRC |= 0xF0;
	PORTC = (PORTC & 0x0F) | (sequence[0] << 4);
#endif
}

void STEP1PLUS(void) { phase1++; stepper1_out(); }
void STEP1MINUS(void) { phase1--; stepper1_out(); }

void STEP1POS(unsigned int steps, unsigned char dir, unsigned int rpm)
{
	while (steps--) {
		if (dir) STEP1MINUS(); else STEP1PLUS();
		step_wait(rpm);
	}
}

#if STEPPERS == 2
static unsigned char phase2;

static void stepper2_out(void)
{
	PORTC = (PORTC & 0x0F) | (sequence[phase2 & 3] << 4);
}

void STEP2PLUS(void) { phase2++; stepper2_out(); }
void STEP2MINUS(void) { phase2--; stepper2_out(); }

void STEP2POS(unsigned int steps, unsigned char dir, unsigned int rpm)
{
	while (steps--) {
		if (dir) STEP2MINUS(); else STEP2PLUS();
		step_wait(rpm);
	}
}

/* Both steppers at once; stepper1 is the left wheel, stepper2 the right one, mounted mirrored. */
static void both(unsigned int steps, unsigned char left_back, unsigned char right_back, unsigned int rpm)
{
	while (steps--) {
		if (left_back) STEP1MINUS(); else STEP1PLUS();
		if (right_back) STEP2PLUS(); else STEP2MINUS();
		step_wait(rpm);
	}
}

void STEPLEFTPOS(unsigned int steps, unsigned int rpm) { both(steps, 1, 0, rpm); }
void STEPRIGHTPOS(unsigned int steps, unsigned int rpm) { both(steps, 0, 1, rpm); }
void STEPFORWARDPOS(unsigned int steps, unsigned int rpm) { both(steps, 0, 0, rpm); }
void STEPBACKWARDPOS(unsigned int steps, unsigned int rpm) { both(steps, 1, 1, rpm); }
#endif
