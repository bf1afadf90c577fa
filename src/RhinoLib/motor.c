/* Motors on the L293D driver. Left: enable PB3 (OC0), inputs PD4, PD5. Right: enable PD7 (OC2),
   inputs PD6, PD3. Motor3: PC4, PC5. Motor4: PC6, PC7. Built once for each variant (VARIANT 1 to 4):
   1 drives four motors, 2 two, 3 three, all with speed 0 to 100 by PWM on Timer0 and Timer2;
   4 drives two motors at full speed. */
#include "main.h"

#if VARIANT == 4
#define SPEED_PARAM void
#define SPEED 100
#else
#define SPEED_PARAM unsigned char speed
#define SPEED speed
#endif

static void left_motor(signed char dir, unsigned char speed)
{
#if VARIANT != 4
	OCR0 = (unsigned char)((speed > 100 ? 100 : speed) * 255U / 100);
#endif
	PORTD &= ~((1 << PD4) | (1 << PD5));
	if (dir > 0)
		PORTD |= (1 << PD4);
	else if (dir < 0)
		PORTD |= (1 << PD5);
}

static void right_motor(signed char dir, unsigned char speed)
{
#if VARIANT != 4
	OCR2 = (unsigned char)((speed > 100 ? 100 : speed) * 255U / 100);
#endif
	PORTD &= ~((1 << PD6) | (1 << PD3));
	if (dir > 0)
		PORTD |= (1 << PD6);
	else if (dir < 0)
		PORTD |= (1 << PD3);
}

void MOTORINIT(void)
{
	DDRB |= (1 << PB3);
	DDRD |= (1 << PD3) | (1 << PD4) | (1 << PD5) | (1 << PD6) | (1 << PD7);
#if VARIANT == 1 || VARIANT == 3
	DDRC |= (1 << PC4) | (1 << PC5);
#endif
#if VARIANT == 1
	DDRC |= (1 << PC6) | (1 << PC7);
#endif
#if VARIANT == 4
	PORTB |= (1 << PB3);
	PORTD |= (1 << PD7);
#else
	/* Fast PWM, clear on compare match, clock / 64. */
	TCCR0 = (1 << WGM00) | (1 << WGM01) | (1 << COM01) | (1 << CS01) | (1 << CS00);
	TCCR2 = (1 << WGM20) | (1 << WGM21) | (1 << COM21) | (1 << CS22);
#endif
	left_motor(0, 0);
	right_motor(0, 0);
}

/* Turns on the spot. */
void LEFT(SPEED_PARAM) { left_motor(-1, SPEED); right_motor(1, SPEED); }
void RIGHT(SPEED_PARAM) { left_motor(1, SPEED); right_motor(-1, SPEED); }
void FORWARD(SPEED_PARAM) { left_motor(1, SPEED); right_motor(1, SPEED); }
void BACKWARD(SPEED_PARAM) { left_motor(-1, SPEED); right_motor(-1, SPEED); }
void LMF(SPEED_PARAM) { left_motor(1, SPEED); }
void LMB(SPEED_PARAM) { left_motor(-1, SPEED); }
void RMF(SPEED_PARAM) { right_motor(1, SPEED); }
void RMB(SPEED_PARAM) { right_motor(-1, SPEED); }
/* Both inputs low with the driver enabled brakes a motor. */
void STOP(void) { left_motor(0, 100); right_motor(0, 100); }
void LMS(void) { left_motor(0, 100); }
void RMS(void) { right_motor(0, 100); }

#if VARIANT == 1 || VARIANT == 3
void M3F(void) { PORTC = (PORTC & ~(1 << PC5)) | (1 << PC4); }
void M3B(void) { PORTC = (PORTC & ~(1 << PC4)) | (1 << PC5); }
void M3S(void) { PORTC &= ~((1 << PC4) | (1 << PC5)); }
#endif
#if VARIANT == 1
void M4F(void) { PORTC = (PORTC & ~(1 << PC7)) | (1 << PC6); }
void M4B(void) { PORTC = (PORTC & ~(1 << PC6)) | (1 << PC7); }
void M4S(void) { PORTC &= ~((1 << PC6) | (1 << PC7)); }
#endif
